/*
 * Represents an IFCAXIS2PLACEMENT2D line by the two OIDs it references: the location point and the
 * X-axis direction. DecodeLine asks IFCin.DecodeIfcCampi for two OID fields and returns null when
 * decoding fails.
 */
using System.Collections;
using System.IO;

namespace IFCImport
{
	/*
	 #1894810=IFCAXIS2PLACEMENT2D(#1894783,#1894792); 
	 */
	
	
	internal class IfcAxis2Placement2D : IfcInEntity
	{
		int oriOID;
		int dirXlocOID;
		
		public IfcAxis2Placement2D( int myOID, int ori, int Xloc) : base(myOID) 
		{
			oriOID = ori;
			dirXlocOID = Xloc;
		}
		
		public int OriOID
		{
			get {return oriOID; }
		}

		public int XlocOID
		{
			get { return dirXlocOID; }
		}		
		
		
		public static IfcAxis2Placement2D DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			campo[] tipi = new campo[2] { campo.OID, campo.OID};
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                  ref locOI, ref prov) )
			{
				// prov holds the fields in line order, and locOI receives the line's own OID.
				return new IfcAxis2Placement2D(locOI, (int)prov[0], (int)prov[1]);
			}
			else
				return null;
		}

	}
}
