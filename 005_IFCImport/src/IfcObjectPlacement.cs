/*
 * Has the same two-OID layout as IfcLocalPlacement, but exposes the references as public fields:
 * RelToOID for the parent placement and RifOID for the axis placement. DecodeLine returns null
 * when field decoding fails.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
/*
 * #665656=IFCLOCALPLACEMENT($,#670910);
 */
	
	
	internal class IfcObjectPlacement : IfcInEntity
	{
		public int RelToOID;
		public int RifOID;

		public IfcObjectPlacement( int myOID, int relOID, int rifOID) : base(myOID) 
		{
			RelToOID = relOID;
			RifOID = rifOID;
		}
		
		
		public static IfcObjectPlacement DecodeLine(StreamReader sr, string inpline)
		{
			int locOI = 0;
			campo[] tipi = new campo[2] { campo.OID, campo.OID };
			ArrayList prov = new ArrayList();
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcObjectPlacement(locOI, (int)prov[0], (int)prov[1]);
				
				}
			else
				return null;
		}
	}
}
