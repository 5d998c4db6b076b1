/*
 * Holds the OIDs of an IFCPOLYLINE's points in file order. DecodeLine reads the single point list
 * as a vettOID field, and the constructor unboxes each entry to int, so an empty list gives an
 * empty array.
 */
using System.Collections;
using System.IO;

namespace IFCImport
{
/*
 * #666046=IFCPOLYLINE((#666041,#666042,#666043,#666044,#666045)); 
 */
	
	
	internal class IfcPolyline : IfcInEntity
	{
		int[] pntOIDs;

		public IfcPolyline( int myOID, ArrayList pts) : base(myOID) 
		{
			int npl = pts.Count;
			pntOIDs = new int[npl];
			for( int i=0;i<npl;i++)
				pntOIDs[i] = (int)pts[i];
		}
		

		public static IfcPolyline DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[1] {campo.vettOID};
			
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                  ref locOI, ref prov) )
			{
				return new IfcPolyline(locOI, (ArrayList)prov[0]);
			}
			else
				return null;
		}

		public int[] PntOIDs
		{
			get { return pntOIDs; }
		}
	}
}
