/*
 * Keeps the two references of an IFCLOCALPLACEMENT: the placement it is relative to and its axis
 * placement. DecodeLine decodes both fields as OIDs and returns null on failure. Following
 * RelToOID leads from a placement to its parent placement.
 */
using System.Collections;
using System.IO;

namespace IFCImport
{
	/*
	 #665775=IFCLOCALPLACEMENT($,#670910);
	  
	 #666041=IFCAXIS2PLACEMENT3D(#665776,#666040,#666041); 
	 */
	
	internal class IfcLocalPlacement : IfcInEntity
	{
		int rel_toOID;
		int trasfrifOID;

		public IfcLocalPlacement( int myOID, int rOID, int rifloc) : base(myOID) 
		{
			rel_toOID = rOID;
			trasfrifOID = rifloc;
		}

		
		public static IfcLocalPlacement DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			campo[] tipi = new campo[2] { campo.OID, campo.OID};
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                  ref locOI, ref prov) )
			{
				return new IfcLocalPlacement(locOI, (int)prov[0], (int)prov[1]);
			}
			else
				return null;
		}

		public int RelToOID
		{
			get {return rel_toOID; }
		}

		public int AxisOID
		{
			get {return trasfrifOID; }
		}		
	}
}
