/*
 * Holds the direction ratios of an IFCDIRECTION line, one double per component in file order; e.g.
 * (0.,0.,1.) gives [0, 0, 1]. Copy writes them into a caller's array, which must be at least
 * Dimspace() long.
 */
using System.Collections;
using System.IO;

namespace IFCImport
{
	/*
	 #666040=IFCDIRECTION((0.,0.,1.));

	 */
	
	internal class IfcDirection : IfcInEntity
	{
		public double[] vers;

		public IfcDirection( int myOID, ArrayList cos) : base(myOID) 
		{
			int ndim = cos.Count;
			vers = new double[ndim];
			for(int i=0; i<ndim;i++)
				vers[i] = (double)cos[i];
		}
		
		public int Dimspace()
		{
			return vers.Length;
		}
		
	
		public static IfcDirection DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[1] {campo.vettvalore};
			
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi, ref locOI, ref prov) )
			{
				return new IfcDirection(locOI, (ArrayList)prov[0]);
			}
			else
				return null;
		}
		
		public double[] Dir
		{
			get { return vers; }
		}

		public void Copy( ref double[] dest)
		{
			for( int i=0; i<vers.Length;i++)
				dest[i]=vers[i];
		}
	}
}
