/*
 * Decodes the IFC entities that describe shape geometry as a chain of OID links. A shape
 * representation lists item OIDs, a faceted BRep points to a closed shell, the shell to faces,
 * each face to bounds, each bound to a polyloop of point OIDs, and a mapped item to a
 * representation map with its placement and shape. Every class follows one pattern: a static
 * DecodeLine reads field kinds with IFCin.DecodeIfcCampi and returns null on failure. The
 * constructor copies any OID list from the boxed ArrayList into an int array. Following the links
 * to actual objects is left to callers.
 */
namespace IFCImport {
	internal class IfcShapeRepresentation : IfcInEntity {
		int ContextOID;
		string what;
		tiposolido tipo;
		int[] repOIDs;

		public IfcShapeRepresentation(int myOID, int context, string str1, string str2, System.Collections.ArrayList reps)
				: base(myOID) {
			ContextOID = context;
			what = str1;
			// Classification is by case-insensitive substring, tested in this order because
			// "advancedsweptsolid" also contains "sweptsolid". "AdvancedSweptSolid" gives
			// AdvancedSwept, "SweptSolid" gives SweptSolid, "Brep" gives BRep, and text matching
			// none gives Other. A null str2 throws at ToLower.
			string tipostr = str2.ToLower();
			if(tipostr.Contains("advancedsweptsolid")) {
				tipo = tiposolido.AdvancedSwept;
			} else if(tipostr.Contains("sweptsolid")) {
				tipo = tiposolido.SweptSolid;
			} else if(tipostr.Contains("brep")) {
				tipo = tiposolido.BRep;
			} else if(tipostr.Contains("mappedrep")) {
				tipo = tiposolido.MappedRepresentation;
			} else if(tipostr.Contains("clipping")) {
				tipo = tiposolido.Clipping;
			} else {
				tipo = tiposolido.Other;
			}

			int n = reps.Count;
			repOIDs = new int[n];
			for(int i = 0; i < n; i++) {
				repOIDs[i] = (int)reps[i];
			}
		}

		public tiposolido TipoSolido() {
			return tipo;
		}
		/// <summary>
		/// Only the first item OID is exposed; an empty item list makes this throw
		/// IndexOutOfRangeException.
		/// </summary>
		public int DescriShape() {
			return repOIDs[0];
		}

		public static IfcShapeRepresentation DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			campo[] campi = new campo[] { campo.OID, campo.stringa,
				campo.stringa, campo.vettOID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcShapeRepresentation(pntenum, (int)al[0],
							(string)al[1], (string)al[2], (System.Collections.ArrayList)al[3]);
			} else {
				return null;
			}
		}
	}

	// solidi composti da facce chiuse - BRep
	internal class IfcFacetedBrep : IfcInEntity {
		/// <summary>
		/// OID of the closed shell record that bounds this solid, resolved elsewhere.
		/// </summary>
		public int closedshellOID;

		public IfcFacetedBrep(int myOID, int shellOID) : base(myOID) {
			closedshellOID = shellOID;
		}

		public static IfcFacetedBrep DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			campo[] campi = new campo[] { campo.OID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcFacetedBrep(pntenum, (int)al[0]);
			} else {
				return null;
			}
		}
	}

	internal class IfcClosedShell : IfcInEntity {
		/// <summary>
		/// Face OIDs in the order listed; an empty list gives an empty array.
		/// </summary>
		public int[] facceOIDs;

		public IfcClosedShell(int myOID, System.Collections.ArrayList fOID)
				: base(myOID) {
			int n = fOID.Count;
			facceOIDs = new int[n];
			for(int i = 0; i < n; i++) {
				facceOIDs[i] = (int)fOID[i];
			}
		}

		public static IfcClosedShell DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			campo[] campi = new campo[] { campo.vettOID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcClosedShell(pntenum, (System.Collections.ArrayList)al[0]);
			} else {
				return null;
			}
		}
	}

	internal class IfcFace : IfcInEntity {
		public int[] fboundOIDs;

		public IfcFace(int myOID, System.Collections.ArrayList fOID)
				: base(myOID) {
			int n = fOID.Count;
			fboundOIDs = new int[n];
			for(int i = 0; i < n; i++) {
				fboundOIDs[i] = (int)fOID[i];
			}
		}

		public static IfcFace DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			campo[] campi = new campo[] { campo.vettOID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcFace(pntenum, (System.Collections.ArrayList)al[0]);
			} else {
				return null;
			}
		}
	}

	internal class IfcFaceBound : IfcInEntity {
		public int loopOID;
		bool orientation;

		public IfcFaceBound(int myOID, int fOID, string ori) : base(myOID) {
			loopOID = fOID;
			// Orientation is true only when the text contains ".T." in any letter case; ".F.", an
			// unset value or any other text gives false.
			string orist = ori.ToUpper();
			if(orist.Contains(".T.")) {
				orientation = true;
			} else {
				orientation = false;
			}
		}

		public static IfcFaceBound DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			// The orientation is read with the pntenum field kind and arrives in al[1] as a string
			// for the constructor to parse.
			campo[] campi = new campo[] { campo.OID, campo.pntenum };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcFaceBound(pntenum, (int)al[0], (string)al[1]);
			} else {
				return null;
			}
		}
	}

	internal class IfcPolyLoop : IfcInEntity {
		/// <summary>
		/// Vertex OIDs kept in loop order, since that order defines the polygon's edge sequence.
		/// </summary>
		public int[] pntOIDs;

		public IfcPolyLoop(int myOID, System.Collections.ArrayList fOID)
				: base(myOID) {
			int n = fOID.Count;
			pntOIDs = new int[n];
			for(int i = 0; i < n; i++) {
				pntOIDs[i] = (int)fOID[i];
			}
		}

		public static IfcPolyLoop DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			campo[] campi = new campo[] { campo.vettOID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcPolyLoop(pntenum, (System.Collections.ArrayList)al[0]);
			} else {
				return null;
			}
		}
	}

	internal class IfcMappedItem : IfcInEntity {
		public int MapOID;		// OID mappatura: contiene la descrizione dell'oggetto mappato (MapValues)
		public int TrasfOID;	// OID Cartesian trasformazione dell'assieme che si chiama Mapping Source

		public IfcMappedItem(int myOID, int mOID, int tOID) : base(myOID) {
			MapOID = mOID;
			TrasfOID = tOID;
		}

		public static IfcMappedItem DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			// MapOID is read first and TrasfOID second, matching the constructor's argument order.
			campo[] campi = new campo[] { campo.OID, campo.OID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcMappedItem(pntenum, (int)al[0], (int)al[1]);
			} else {
				return null;
			}
		}

	}

	internal class IfcRepresentationMap : IfcInEntity {
		public int AxisOID;		// OID Axis placement
		public int ShapeOID;	// OID Shape representaion

		public IfcRepresentationMap( int myOID, int axOID, int shaOID ) : base( myOID ) {
			AxisOID = axOID;
			ShapeOID = shaOID;
		}

		public static IfcRepresentationMap DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			campo[] campi = new campo[] { campo.OID, campo.OID };
			int pntenum = 0;

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				return new IfcRepresentationMap(pntenum, (int)al[0], (int)al[1]);
			} else {
				return null;
			}
		}
	}
}
