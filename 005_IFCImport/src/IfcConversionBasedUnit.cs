/*
 * Holds an IFCCONVERSIONBASEDUNIT: the OID of its dimensional exponents, the kind of quantity, and
 * the OID of the measure that gives the conversion factor. The unit name field (e.g. 'DEGREE') is
 * decoded but not kept.
 */
using System;
using System.IO;

namespace IFCImport
{
/*
 
#113=IFCCONVERSIONBASEDUNIT(#1094,.PLANEANGLEUNIT.,'DEGREE',#111);

 #1095=IFCMEASUREWITHUNIT(IFCPLANEANGLEMEASURE(0.01745329251994),#153);
 */
	
	internal class IfcConversionBasedUnit : IfcInEntity
	{
		public int moltOID;
		public int expOID;
		public grandezza dicosa;
	
		public IfcConversionBasedUnit( int mOID, int eOID, string cosa, int cOID) : base(mOID) 
		{
			expOID = eOID;
			// The fourth field, the measure-with-unit reference, goes to moltOID; in the sample
			// that is #111.
			moltOID = cOID;
			// Only length and plane-angle units are recognised. Any other kind, such as
			// .AREAUNIT., becomes nondefinita.
			if( cosa.Contains("LENGTHUNIT") )
				dicosa = grandezza.lunghezze;
			else 
				if( cosa.Contains("PLANEANGLEUNIT") )
					dicosa = grandezza.angoli;
				else
					dicosa = grandezza.nondefinita;
		}
	
		public static IfcConversionBasedUnit DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[4] { campo.OID, campo.pntenum, campo.stringa, campo.OID};
				
			System.Collections.ArrayList prov = new System.Collections.ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcConversionBasedUnit(locOI, (int)prov[0], (string)prov[1], (int)prov[3]);
			}
			else
				return null;
		}
	}
}
