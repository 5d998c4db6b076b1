/*
 * Keeps the three OIDs of an IFCAXIS2PLACEMENT3D line, in file order: origin point, Z axis
 * direction and X reference direction. DecodeLine decodes three OID fields through
 * IFCin.DecodeIfcCampi and returns null if that fails.
 */
using System.Collections;
using System.IO;

namespace IFCImport
{
	/*
	  #666039=IFCAXIS2PLACEMENT3D(#665776,#666040,#666041); 
	 */

	
	internal class IfcAxis2Placement3D : IfcInEntity
	{
		int oriOID;
		int dirZlocOID;
		int compXlocOID;
		
		public IfcAxis2Placement3D( int myOID, int ori, int Zloc, int Xloc) : base(myOID) 
		{
			oriOID = ori;
			dirZlocOID = Zloc;
			compXlocOID = Xloc;
		}
		
		
		public static IfcAxis2Placement3D DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			campo[] tipi = new campo[3] { campo.OID, campo.OID, campo.OID};
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                  ref locOI, ref prov) )
			{
				// The argument order follows the IFC attribute order: prov[1] is the axis (Z) and
				// prov[2] the reference direction (X).
				return new IfcAxis2Placement3D(locOI, (int)prov[0], (int)prov[1], (int)prov[2]);
			}
			else
				return null;
		}

		public int OriOID
		{
			get {return oriOID; }
		}

		public int ZlocOID
		{
			get {return dirZlocOID; }
		}
		
		public int XlocOID
		{
			get { return compXlocOID; }
		}
	}
}
