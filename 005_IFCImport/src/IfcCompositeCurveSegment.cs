/*
 * Keeps one IFCCOMPOSITECURVESEGMENT: the OID of its parent curve and whether the segment runs in
 * the same sense as that curve. The transition code in the first field (prov[0]) is decoded but
 * dropped.
 */
using System;
using System.IO;
using System.Collections;

namespace IFCImport
{
	/*
	#212=IFCCOMPOSITECURVESEGMENT(.CONTINUOUS.,.F.,#213);
	 */
	
	
	internal class IfcCompositeCurveSegment : IfcInEntity
	{
		int curvOID;
		public bool samesense;

		public IfcCompositeCurveSegment( int myOID, string versok, int c) : base(myOID) 
		{
			curvOID = c;
			// samesense is false only when the text contains ".F." in either case. Any other text,
			// such as ".T." or "$", counts as true.
			if( versok.Contains(".f.") || versok.Contains(".F.") )
				samesense = false;
			else
				samesense = true;
		}
		
		public static IfcCompositeCurveSegment DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[3] { campo.pntenum, campo.pntenum, campo.OID};
			
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcCompositeCurveSegment(locOI, (string)prov[1], (int)prov[2]);
			}
			else
				return null;
		}
		
		public int TrattoOID
		{
			get { return curvOID;}
		}
	}
}
