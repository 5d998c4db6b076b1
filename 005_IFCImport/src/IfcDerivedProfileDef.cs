/*
 * Reads a derived profile: a parent profile reshaped by a 2D Cartesian transformation. Both start
 * out as OIDs, exposed by ParentOID and cartrasfOID. The resolved objects are attached afterwards
 * through SetParentProf and SetCarTrasf, so parentProf and trasf2D stay null until those calls are
 * made.
 */
using System.Collections;

namespace IFCImport
{
    class IfcDerivedProfileDef : IfcProfileDef
    {
        private int ProfOID;
        private int TrasfOID;

        /*
        Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   Area, Curve
        string Name
        IfcOID  */

        private IfcProfileDef parentProf;
        private CartesianTranformation2D trasf2D;

        public IfcDerivedProfileDef (int myOID, string t, string na, 
                    int pOID, int tOID) :
            base (myOID, t, na)
		{
            this.ProfOID = pOID;
            this.TrasfOID = tOID;

            this.parentProf = null;
            this.trasf2D = null;
		}

        public int ParentOID
        {
            get { return ProfOID;}
        }

        public int cartrasfOID
        {
            get { return TrasfOID;}
        }

        public void SetParentProf(IfcProfileDef parpro)
        {
            this.parentProf = parpro;
        }

         public void SetCarTrasf(CartesianTranformation2D trasf)
         {
             this.trasf2D = trasf;
         }
   

        public static IfcDerivedProfileDef DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // Field order is type, name, parent profile OID and transformation OID, followed by a
            // text field that is not stored.
            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.pntenum, campo.stringa, campo.OID, campo.OID, campo.stringa
				    },
                    ref myOID, ref vv))
            {
                return new IfcDerivedProfileDef(myOID, (string) vv[0], (string) vv[1],
                    (int) vv[2], (int) vv[3]);
            }
            else
                return null;
        }
    }


}
