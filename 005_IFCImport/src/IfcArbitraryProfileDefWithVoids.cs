/*
 * Reads a profile made of one outer curve with zero or more inner void curves, keeping all of them
 * as OIDs in a single array exposed by CurvOID.
 */
using System.Collections;

namespace IFCImport
{
    class IfcArbitraryProfileDefWithVoids : IfcProfileDef
    {
        /* Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   A, C
        string Name   */ 
        private int[] curve;

	    public IfcArbitraryProfileDefWithVoids (int myOID, string t, string na, int c, ArrayList Voids) :
            base (myOID, t, na)
		{
            int n = Voids.Count;

            // The outer curve goes to slot 0 and the voids follow in file order, so the array is
            // one longer than the void list. For example, outer #10 with voids (#20,#30) gives
            // {10,20,30}, and no voids gives just {10}.
            curve = new int[n+1];
            curve[0] = c;
            for (int i = 0; i < n; i++)
            {
                curve[1+i] = (int) Voids[i];
            }
		}

        public int[] CurvOID
        {
            get { return curve;}
        }

        public static IfcArbitraryProfileDefWithVoids DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.pntenum, campo.stringa, campo.OID, campo.vettOID
				    },
                    ref myOID, ref vv))
            {
                return new IfcArbitraryProfileDefWithVoids(myOID, (string) vv[0], (string) vv[1], 
                    (int) vv[2], (ArrayList)vv[3]);
            }
            else
                return null;
        }

    }
}
