/*
 * Holds the OIDs of the units listed in an IFCUNITASSIGNMENT, e.g. #111, #113, #114 and #115 in
 * the sample. DecodeLine reads the single list field, and the constructor unboxes each entry, so
 * an empty list gives an empty array.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
/*
 
#116=IFCUNITASSIGNMENT((#111,#113,#114,#115));

 
 */
	
	
	internal class IfcUnitAssignment : IfcInEntity
	{
		public int[] theUnits;

		public IfcUnitAssignment( int mOID, ArrayList uns) : base(mOID) 
		{
			int nu = uns.Count;
			theUnits = new int[nu];
			for( int i=0; i<nu; i++)
			{
				theUnits[i] = (int)uns[i];
			}
		}
		
		public static IfcUnitAssignment DecodeLine(StreamReader sr, string inpline)
		{
			campo[] tipi = new campo[1] { campo.vettOID};
				
			ArrayList prov = new ArrayList();
			int locOI=0;
			
			if( IFCin.DecodeIfcCampi(sr, inpline, tipi, ref locOI, ref prov) )
			{
				return new IfcUnitAssignment(locOI, (ArrayList)prov[0]);
			}
			else
				return null;
		}
	}
}
