/*
 * Reads an arbitrary closed profile line: a profile type enumeration and a name, both handed to
 * the IfcProfileDef base, then the OID of the outer curve. The curve is kept only as that OID and
 * is exposed through CurvaOID.
 */
using System.Collections;

namespace IFCImport
{
    class IfcArbitraryClosedProfileDef : IfcProfileDef
    {
        /* Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   A, C
        string Name   */ 
        private int curva;

	    public IfcArbitraryClosedProfileDef (int myOID, string t, string na, int c):
            base (myOID, t, na)
		{
			this.curva = c;
		}

        public int CurvaOID
        {
            get { return curva;}
        }

        public static IfcArbitraryClosedProfileDef DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.pntenum, campo.stringa, campo.OID
				    },
                    ref myOID, ref vv))
            {
                return new IfcArbitraryClosedProfileDef(myOID, (string)vv[0], (string)vv[1], (int)vv[2]);
            }
            else
                return null;
        }

    }
}
