/*
 * Holds the non-parametric profile definitions, which store only the OIDs of the curves, profiles
 * or transformation they are built from. Each static DecodeLine parses one IFC line through
 * IFCin.DecodeIfcCampi and returns null when decoding fails. Turning those OIDs into objects
 * happens outside these classes. The composite's lineaco slots and the derived profile's parent
 * and transformation stay null until other code fills them through the public field or the two
 * setters.
 */
namespace IFCImport {
    internal class IfcArbitraryClosedProfileDef : IfcProfileDef {
        int curva;

        public IfcArbitraryClosedProfileDef( int myOID, string t, string na, int c ) : base( myOID, t, na ) {
            curva = c;
        }

        public int CurvaOID { get { return curva; } }
        public static IfcArbitraryClosedProfileDef DecodeLine(System.IO.StreamReader sr, string inpline) {
            System.Collections.ArrayList al = new System.Collections.ArrayList();
            campo[] campi = new campo[]{ campo.pntenum, campo.stringa, campo.OID};
            int pntenum = 0;

            if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
                IfcArbitraryClosedProfileDef acp = new IfcArbitraryClosedProfileDef(pntenum, (string)al[0], (string)al[1], (int)al[2]);
                return acp;
            } else {
                return null;
            }
        }
    }

    internal class IfcArbitraryProfileDefWithVoids : IfcProfileDef {
        int[] curve;

        /// <summary>
        /// The outer curve OID goes to index 0 and the void OIDs follow in order, so an empty Voids
        /// list gives a one-element array. Voids must hold boxed ints, or the cast throws.
        /// </summary>
        public IfcArbitraryProfileDefWithVoids( int myOID, string t, string na, int c, System.Collections.ArrayList Voids ) : base( myOID, t, na ) {
			int n = Voids.Count;
            curve = new int[n+1];
			curve[0] = c;
			for(int i = 0; i < n; i++) {
				curve[i+1] = (int)Voids[i];
			}
        }

        public int[] CurvOID { get { return curve; } }
        public static IfcArbitraryProfileDefWithVoids DecodeLine(System.IO.StreamReader sr, string inpline) {
            System.Collections.ArrayList al = new System.Collections.ArrayList();
            campo[] campi = new campo[]{ campo.pntenum, campo.stringa, campo.OID,campo.vettOID };
            int pntenum = 0;

            if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
                IfcArbitraryProfileDefWithVoids acp = new IfcArbitraryProfileDefWithVoids(pntenum, (string)al[0], (string)al[1], (int)al[2], (System.Collections.ArrayList)al[3]);
                return acp;
            } else {
                return null;
            }
        }
    }

	internal class IfcCompositeProfileDef : IfcProfileDef {
		int[] curve;
		public double[][][] lineaco;

		public IfcCompositeProfileDef(int myOID, string t, string na, System.Collections.ArrayList ProfOIDs )
				: base(myOID, t, na) {
			curve = new int[ProfOIDs.Count];
			for(int i = 0; i < ProfOIDs.Count; i++) {
				curve[i] = (int)ProfOIDs[i];
			}
			// lineaco runs parallel to curve, one slot per profile OID. Each slot stays null until
			// assigned from outside; a new reference array already starts null, so the loop only
			// makes that explicit.
			lineaco = new double[ProfOIDs.Count][][];
			for(int i = 0; i < ProfOIDs.Count; i++) {
				lineaco[i] = null;
			}
		}

		public int[] CurvOID { get { return curve; } }
		public static IfcCompositeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			// The trailing string field is decoded into al but not passed to the constructor.
			campo[] campi = new campo[] { campo.pntenum, campo.stringa, campo.vettOID, campo.stringa };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				IfcCompositeProfileDef acp = new IfcCompositeProfileDef(pntenum, (string)al[0], (string)al[1], (System.Collections.ArrayList)al[2]);
				return acp;
			} else {
				return null;
			}
		}
	}
	internal class IfcDerivedProfileDef : IfcProfileDef {
		int ProfOID;			// OID profilo originale
		int TrasfOID;			// OID trasformazione profilo originale
		IfcProfileDef parentProf;
		CartesianTranformation2D trasf2D;			// trasformazione

		/// <summary>
		/// Both object references start null and stay so until SetParentProf and SetCarTrasf are
		/// called; only the two OIDs are known at decode time.
		/// </summary>
		public IfcDerivedProfileDef(int myOID, string t, string na, int pOID, int tOID) : base(myOID, t, na) {
			ProfOID = pOID;
			TrasfOID = tOID;
			parentProf = null;
			trasf2D = null;
		}
		public int ParentOID { get { return ProfOID; } }
		public int cartrasfOID { get { return TrasfOID; } }
		public void SetParentProf(IfcProfileDef parpro) {
			parentProf = parpro;
		}
		public void SetCarTrasf(CartesianTranformation2D trasf) {
			trasf2D = trasf;
		}

		public static IfcDerivedProfileDef DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			// As in the composite profile, the last string field is read but dropped.
			campo[] campi = new campo[] { campo.pntenum, campo.stringa, campo.OID, campo.OID, campo.stringa };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				IfcDerivedProfileDef acp = new IfcDerivedProfileDef(pntenum, (string)al[0], (string)al[1], (int)al[2], (int)al[3]);
				return acp;
			} else {
				return null;
			}
		}
	}
}
