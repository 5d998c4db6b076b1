/*
 * Parses an IFCMEASUREWITHUNIT line with string cuts rather than DecodeIfcCampi, since the value
 * sits inside a typed measure such as IFCPLANEANGLEMEASURE(...). It keeps the numeric factor, the
 * OID of the unit the factor is expressed in, and whether the measure is a length or an angle.
 */
using System;
using System.IO;
using MyUtils;

namespace IFCImport
{
	
	
	internal class IfcMeasureWithUnit : IfcInEntity
	{
		public double convmolt;
		public int baseunitOID;
		grandezza dicosa;

		public IfcMeasureWithUnit( int mOID, double molt, int baseu, grandezza cosa) : base(mOID) 
		{
			convmolt = molt;
			baseunitOID = baseu;
			dicosa = cosa;
		}
		
		public static IfcMeasureWithUnit DecodeLine(StreamReader sr, string inpline)
		{
			IfcMeasureWithUnit mIfcmu = null; 
			grandezza cosa = grandezza.nondefinita;
			string restoline="";
			string restolinef;
			
			// For "IFCMEASUREWITHUNIT(IFCPLANEANGLEMEASURE(0.01745329251994),#153);", the text
			// between the measure's "(" and the following ")," becomes valstr "0.01745329251994".
			// The digits after the next "#" up to ")" become unitOID 153.
			if( inpline.Contains("IFCLENGTHMEASURE") ) {
				restoline = MyStringUtil.ShiftAfter("IFCLENGTHMEASURE(", inpline);
				cosa = grandezza.lunghezze;
			} else if( inpline.Contains("IFCPLANEANGLEMEASURE") ) {
				restoline = MyStringUtil.ShiftAfter("IFCPLANEANGLEMEASURE(", inpline);
				cosa = grandezza.angoli;
			} else if( inpline.Contains("IFCRATIOMEASURE") ) {
				// A ratio measure is cut in two steps, first after the name and then after "(".
				// Its cosa stays nondefinita.
				restolinef = MyStringUtil.ShiftAfter("IFCRATIOMEASURE", inpline);
				restoline = MyStringUtil.ShiftAfter("(", restolinef);
			}
				
			string valstr = MyStringUtil.CloseLeft("),", restoline);
			
			// Double.Parse uses the invariant culture's dot decimal separator and throws on text it
			// cannot read.
			double valu = System.Double.Parse(valstr, System.Globalization.CultureInfo.InvariantCulture);
			
			string restolinea = MyStringUtil.ShiftAfter("),", restoline);
			string restolinea1 = MyStringUtil.ShiftAfter("#",restolinea);
			string unitstr = MyStringUtil.CloseLeft(')', restolinea1);
			int unitOID = Int32.Parse(unitstr);
			

			// The entity's own OID comes from IFCin.LineOID, because no field decoder runs here.
			mIfcmu = new IfcMeasureWithUnit(IFCin.LineOID(inpline), valu, unitOID, cosa);
			return mIfcmu;
		}
	}
}
