/*
 * Records an IFCRELVOIDSELEMENT line: dichiOID takes the fifth field and apeOID the sixth, both
 * OIDs of other lines. The relation's GUID is kept privately. Owner history, name and description
 * are decoded and then discarded.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
	/*
	 #665884=IFCRELVOIDSELEMENT('2LGKylKqj2HgwpsEC62Tyi',#38,$,$,#665936,#666012);
	 */

	
	internal class IfcRelVoidsElement : IfcInEntity
	{
		string relGUID;
		public int dichiOID;
		public int apeOID;

		public IfcRelVoidsElement( int myOID, string myGUID, int chiOID, int apOID) : base(myOID) 
		{
			relGUID = myGUID;
			dichiOID = chiOID;
			apeOID = apOID;
		}
		
		
		public static IfcRelVoidsElement DecodeLine(StreamReader sr, string inpline)
		{
			// quello che serve è 6
			int locOI = 0;
			campo[] tipi = new campo[6] { campo.stringa, campo.OID, campo.stringa, campo.stringa,
				campo.OID, campo.OID };
			ArrayList prov = new ArrayList();
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcRelVoidsElement(locOI, (string)prov[0], (int)prov[4], (int)prov[5]);
			}
			else
				return null;
		}
	}
}
