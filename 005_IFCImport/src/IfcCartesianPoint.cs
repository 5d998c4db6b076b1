/*
 * Holds the coordinates of an IFCCARTESIANPOINT line as a double array with one entry per value in
 * the list, e.g. (590.0,6100.0,-400.0) gives three. DecodeLine reads a single value-list field and
 * passes it to the constructor.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
/*
 * #665776=IFCCARTESIANPOINT((590.0,6100.0,-400.0));

 */
	
	
	internal class IfcCartesianPoint : IfcInEntity
	{
		double[] coords;

		public IfcCartesianPoint( int myOID, ArrayList coo) : base(myOID) 
		{
			int ndim = coo.Count;
			coords = new double[ndim];
			for(int i=0; i<ndim;i++)
				coords[i] = (double)coo[i];
		}

		public int Dimspace()
		{
			return coords.Length;
		}

		public double[] Coords
		{
			get { return coords; }
		}
		
		/// <summary>
		/// dest must be at least as long as coords, and any extra entries are left unchanged; e.g.
		/// copying a 2D point into a 3-element array keeps dest[2].
		/// </summary>
		public void Copy( ref double[] dest)
		{
			for( int i=0; i<coords.Length;i++)
				dest[i]=coords[i];
		}
		
		public static IfcCartesianPoint DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			campo[] tipi = new campo[1] { campo.vettvalore};
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi,
			                         ref locOI, ref prov) )
			{
				return new IfcCartesianPoint(locOI, (ArrayList)prov[0]);
			}
			else
				return null;
		}
	}
}
