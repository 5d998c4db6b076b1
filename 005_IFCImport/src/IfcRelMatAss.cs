/*
 * Records an IFCRELASSOCIATESMATERIAL: the OIDs of the related elements and the OID of the
 * material they share. Of the six decoded fields, only the element list (prov[4]) and the material
 * reference (prov[5]) are kept. The element OIDs keep their file order, e.g. eight entries in the
 * sample.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
/*
 
#1724023=IFCRELASSOCIATESMATERIAL('22l7OhAGXF6BYpAe981OFV',#38,$,$,(#1507657,#1545355,#1553045,#1590493,#1595139,#1598558,#1602590,#1602629),#1724022);

 */
	
	
	internal class IfcRelMatAss : IfcInEntity
	{
		public int[] EleOIDs;
		public int matOID;

		public IfcRelMatAss( int myOID, ArrayList Ele, int materOID) : base(myOID) 
		{
			matOID = materOID;
			int npart = Ele.Count;
			EleOIDs = new int[npart];
			for( int i=0; i<npart; i++)
			{
				EleOIDs[i]=(int)Ele[i];
			}
		}
		
		
		public static IfcRelMatAss DecodeLine(StreamReader sr, string inpline)
		{
			// quello che serve è 6
			int locOI = 0;
			campo[] tipi = new campo[6] { campo.stringa, campo.OID, campo.stringa, campo.stringa,
				campo.vettOID, campo.OID };
			ArrayList prov = new ArrayList();
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcRelMatAss(locOI, (ArrayList)prov[4], (int)prov[5]);
			}
			else
				return null;
		}
	}
}
