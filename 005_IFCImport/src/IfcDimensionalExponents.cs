/*
 * Stores the exponents of an IFCDIMENSIONALEXPONENTS line as an int array, one entry per value.
 * DecodeLine decodes the line as one vettOID field, and the constructor unboxes each entry.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
	/*
	 #1091=IFCDIMENSIONALEXPONENTS(0,0,0,0,0,0,0);
	 */
	
	internal class IfcDimensionalExponents : IfcInEntity
	{
		public int[] unitExp;
	
		public IfcDimensionalExponents( int mOID, ArrayList exp) : base(mOID) 
		{
			int nu = exp.Count;
			unitExp = new int[nu];
			for(int i=0;i<nu;i++)
				unitExp[i] = (int)exp[i];
		}
		
		
		public static IfcDimensionalExponents DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[1] { campo.vettOID};
				
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi, ref locOI, ref prov) )
			{
				return new IfcDimensionalExponents(locOI, (ArrayList)prov[0]);
			}
			else
				return null;
		}
	}
}
