/*
 * Reads a composite profile built from several child profiles. Their OIDs are kept in curve and
 * exposed through CurvOID.
 */
using System.Collections;

namespace IFCImport
{
    class IfcCompositeProfileDef : IfcProfileDef
    {
        /* Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   A, C
        string Name   */ 
        private int[] curve;
        public double[][][] lineaco;

	    public IfcCompositeProfileDef (int myOID, string t, string na, ArrayList ProfOIDs) :
            base (myOID, t, na)
		{
            curve = new int[ProfOIDs.Count];
			for (int i=0; i<ProfOIDs.Count; i++){
                curve[i] = (int) ProfOIDs[i];
			}
            // lineaco starts with one null slot per child profile, so lineaco[i] lines up with
            // curve[i]. The public array can therefore be filled in place without resizing.
            lineaco = new double[ProfOIDs.Count][][];
            for (int i = 0; i < ProfOIDs.Count; i++)
            {
                lineaco[i] = null;
            }
		}

        public int[] CurvOID
        {
            get { return curve;}
        }

        public static IfcCompositeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // vv[2] holds the child profile OIDs as one list; an empty list gives empty curve and
            // lineaco arrays.
            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.pntenum, campo.stringa, campo.vettOID, campo.stringa
				    },
                    ref myOID, ref vv))
            {
                return new IfcCompositeProfileDef(myOID, (string)vv[0], (string)vv[1],
                    (ArrayList) vv[2]);
            }
            else
                return null;
        }
    }
}
