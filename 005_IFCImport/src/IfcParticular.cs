namespace IFCImport {
    /// <summary>
    /// Stores the six L dimensions exactly as decoded; StandardDolmenSez, Base and Altezza multiply
    /// them by moltl when used.
    /// </summary>
    internal class IfcLShapeProfileDef : IfcParametricProfileDef {
        double depth;
        double width;
        double thickness;
        double filletradius;
        double edgeradius;
        double legslope;

        public IfcLShapeProfileDef( int myOID, string t, string na, int irif,
            double d, double w, double th, double fr, double er, double ls ) :
                        base( myOID, t, na, irif ) {
            depth = d;
            width = w;
            thickness = th;
            filletradius = fr;
            edgeradius = er;
            legslope = ls;
        }

		/// <summary>
		/// A SezioneAL is built only when both radii scaled by moltl are below tollraggio and the
		/// slope scaled by moltan is below tollslope; any rounding or slope gives null. The same
		/// scaled thickness is passed for both legs.
		/// </summary>
		public override TALVIVIK.Sezione StandardDolmenSez(double moltl, double moltan, int pmat) {
			TALVIVIK.Sezione sez = null;

			if(filletradius * moltl < tollraggio && edgeradius * moltl < tollraggio && legslope * moltan < tollslope) {
				sez = new TALVIVIK.SezioneAL(pmat, width * moltl, depth * moltl, thickness * moltl, thickness * moltl);
			}

			return sez;
		}


		/// <summary>
		/// Builds the outline in the profile's unscaled units; only the slope is multiplied by
		/// moltan. Any failing helper returns false with conto untouched. The walk goes from the
		/// outer top corner to the top of the vertical leg, down its inner face to the inside
		/// corner pe, out to the horizontal leg's tip, then to the two outer bottom corners.
		/// Example: width 100, depth 80, thickness 10, no slope or radii gives b=50, h=40 and
		/// points (-50,40), (-40,40), (-40,-30), (50,-30), (50,-40), (-50,-40).
		/// </summary>
		public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto) {
			System.Collections.ArrayList pnts = new System.Collections.ArrayList();
			double b = 0.5 * width;
			double h = 0.5 * depth;
			double tw = thickness;
			double alfat = moltan * legslope;
			double r1 = filletradius;
			double r2 = edgeradius;

			double[] bl = new double[] {-b, h, 0};
			pnts.Add(bl);
			// The vertical leg's inner face passes through (-b+tw, 0) and leans with the slope, so
			// its top end moves left by h·tan(alfat).
			double[] tl = new double[] {-b + tw - h * System.Math.Tan(alfat), h, 0};

			if(r2 < tollraggio) {
				pnts.Add(tl);
			} else {
				double[] c1 = new double[3];
				double[] c2 = new double[3];

				// With an edge radius, the corner at tl becomes two points c1 and c2 computed from
				// bl, tl and (-b+tw, 0). c1 carries the positive radius so the arc is recorded
				// there.
				if(!MyUtils.MyGeomUtil.Raccorda(r2, bl[0], bl[1], tl[0], tl[1], -b + tw, 0, ref c1, ref c2)) {
					return false;
				}
				c1[2] = r2;
				pnts.Add(c1);
				pnts.Add(c2);
			}

			double[] pe = MyUtils.MyUtil.IniVett(3, 0);

			// Each inner leg face is passed as a point pair: the vertical one through (-b+tw, 0)
			// and its slope-shifted point at y = -h, the horizontal one through (0, -h+tw) and its
			// point at x = -b. pe receives the resulting x and y.
			if(!MyUtils.MyGeomUtil.IntersRettaRetta(-b + tw, 0, -b + tw + h * System.Math.Tan(alfat), -h, 0, -h + tw, -b, -h + tw + b * System.Math.Tan(alfat), ref pe[0], ref pe[1])) {
				return false;
			}

			if(r1 < tollraggio) {
				pnts.Add(pe);
			} else {
				double[] c1 = new double[3];
				double[] c2 = new double[3];

				// The inside corner is rounded with filletradius, and c1 carries -r1, negative
				// unlike the positive radius on the edge-rounded corners.
				if(!MyUtils.MyGeomUtil.Raccorda(r1, -b + tw, 0, pe[0], pe[1], 0, -h + tw, ref c1, ref c2)) {
					return false;
				}
				c1[2] = -r1;
				pnts.Add(c1);
				pnts.Add(c2);
			}

			// br is the tip of the horizontal leg's inner face, lowered by b·tan(alfat). The outer
			// bottom corners er and cc3 are never rounded.
			double[] br = new double[] {b, -h + tw - b * System.Math.Tan(alfat), 0};
			double[] er = new double[] {b, -h, 0};

			if(r2 < tollraggio) {
				pnts.Add(br);
			} else {
				double[] c1 = new double[3];
				double[] c2 = new double[3];

				if(!MyUtils.MyGeomUtil.Raccorda(r2, 0, -h + tw, br[0], br[1], er[0], er[1], ref c1, ref c2)) {
					return false;
				}
				c1[2] = r2;
				pnts.Add(c1);
				pnts.Add(c2);
			}
			pnts.Add(er);
			double[] cc3 = new double[] {-b, -h, 0};

			pnts.Add(cc3);

			int npnts = pnts.Count;

			conto = new double[1][][];
			conto[0] = new double[npnts][];
			for(int i = 0; i < npnts; i++) {
				conto[0][i] = (double[])pnts[i];
			}

			return true;
		}

		static campo[] campi = new campo[] { campo.pntenum, campo.stringa, campo.OID, campo.valore ,
				campo.valore,campo. valore, campo.valore, campo.valore, campo.valore , campo.valore, campo.valore};
		public static IfcLShapeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			int pntenum = 0;
			// The casts assume al holds two strings, an int and then the doubles in constructor
			// order; any other element type makes an unboxing cast throw InvalidCastException. A
			// failed decode returns null.
			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				IfcLShapeProfileDef ior = new IfcLShapeProfileDef(pntenum, (string)al[0], (string)al[1], (int)al[2],
						(double)al[3], (double)al[4], (double)al[5], (double)al[6], (double)al[7], (double)al[8]);
				return ior;
			} else {
				return null;
			}
		}
		public override double Base(double lunghmolt) {
			return lunghmolt * this.width;
		}
		public override double Altezza(double lunghmolt) {
			return lunghmolt * this.depth;
		}

	}

	internal class IfcCShapeProfileDef : IfcParametricProfileDef {
		double depth;
		double width;
		double wallthickness;
		double girth;
		double intfilletradius;

		public IfcCShapeProfileDef( int myOID, string t, string na, int irif,
			double d, double w, double wth, double gr, double ifr ) :
				base( myOID, t, na, irif ) {
			depth = d;
			width = w;
			wallthickness = wth;
			girth = gr;
			intfilletradius = ifr;
		}
		/// <summary>
		/// A SezioneAC is produced only for a lipless C (scaled girth within TALVIVIK.Sezione.toll)
		/// with no rounding; the scaled wall thickness fills all three thickness slots.
		/// </summary>
		public override TALVIVIK.Sezione StandardDolmenSez(double moltl, double moltan, int pmat) {
			if(girth * moltl > TALVIVIK.Sezione.toll) {
				return null;
			}
			if(this.intfilletradius * moltl > tollraggio) {
				return null;
			}
			double sp = moltl * wallthickness;
			TALVIVIK.Sezione sez = new TALVIVIK.SezioneAC(pmat, width * moltl, depth * moltl, sp, sp, sp);
			return sez;
		}

		// contorni sezione
		public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto) {
			double b = 0.5 * width;
			double h = 0.5 * depth;
			double cint = girth;
			double ri = intfilletradius;
			double sp = wallthickness;
			double R = ri + sp;

			conto = new double[1][][];
			conto[0] = new double[20][];
			conto[0][0] = new double[] { b - sp, h - sp - ri, -ri };
			conto[0][1] = new double[] { b - sp - ri, h - sp, 0 };
			conto[0][2] = new double[] { -b + sp + ri, h - sp, -ri };
			conto[0][3] = new double[] { -b + sp, h - sp - ri, 0 };
			conto[0][4] = new double[] { -b + sp, -h + sp + ri, -ri };
			conto[0][5] = new double[] { -b + sp + ri, -h + sp, 0 };
			conto[0][6] = new double[] { b - sp - ri, -h + sp, -ri };
			conto[0][7] = new double[] { b - sp, -h + sp + ri, 0 };
			conto[0][8] = new double[] { b - sp, -h + cint, 0 };
			conto[0][9] = new double[] { b, -h + cint, 0 };
			conto[0][10] = new double[] { b, -h + R, R };
			conto[0][11] = new double[] { b - R, -h, 0 };
			conto[0][12] = new double[] { -b + R, -h, R };
			conto[0][13] = new double[] { -b, -h + R, 0 };
			conto[0][14] = new double[] { -b, h - R, R };
			conto[0][15] = new double[] { -b + R, h, 0 };
			conto[0][16] = new double[] { b - R, h, R };
			conto[0][17] = new double[] { b, h - R, 0 };
			conto[0][18] = new double[] { b, h - cint, 0 };
			conto[0][19] = new double[] { b - sp, h - cint, 0 };
			return true;
		}

		public static IfcCShapeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			int pntenum = 0;
			campo[] campi = new campo[]{ campo.pntenum, campo.stringa, campo.OID, campo.valore ,
				campo.valore,campo. valore, campo.valore, campo.valore,campo.valore };

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				IfcCShapeProfileDef ior = new IfcCShapeProfileDef(pntenum, (string)al[0], (string)al[1], (int)al[2],
						(double)al[3], (double)al[4], (double)al[5], (double)al[6], (double)al[7]);
				return ior;
			} else {
				return null;
			}
		}
	}

	internal class IfcIShapeProfileDef : IfcParametricProfileDef {
		double overallwidth;
		double overalldepth;
		double webthickness;
		double flangethickness;
		double filletradius;
		public IfcIShapeProfileDef( int myOID, string t, string na, int irif,
			double ow, double od, double wth, double fth, double fr ) :
				base( myOID, t, na, irif ) {
			overallwidth = ow;
			overalldepth = od;
			webthickness = wth;
			flangethickness = fth;
			filletradius = fr;
		}

		public override TALVIVIK.Sezione StandardDolmenSez(double moltl, double moltan, int pmat) {
			if(filletradius * moltl > tollraggio) {
				return null;
			}
			TALVIVIK.Sezione sez = new TALVIVIK.SezioneADoppioT(pmat, moltl * overallwidth, moltl * overalldepth,
				moltl * overallwidth, moltl * flangethickness, moltl * webthickness, moltl * flangethickness);
			return sez;
		}

		public override double Base(double moltl) {
			return overallwidth * moltl;
		}
		public override double Altezza(double moltl) {
			return overalldepth * moltl;
		}
		public double SpessAla { get { return flangethickness; } }
		public double SpessAnima { get { return webthickness; } }
		public double Raggio { get { return filletradius; } }

		public static IfcIShapeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline) {
			System.Collections.ArrayList al = new System.Collections.ArrayList();
			int pntenum = 0;
			campo[] campi = new campo[]{ campo.pntenum, campo.stringa, campo.OID, campo.valore ,
				campo.valore,campo. valore, campo.valore, campo.valore};

			if(IFCin.DecodeIfcCampi(sr, inpline, campi, ref pntenum, ref al)) {
				IfcIShapeProfileDef ior = new IfcIShapeProfileDef(pntenum, (string)al[0], (string)al[1], (int)al[2],
						(double)al[3], (double)al[4], (double)al[5], (double)al[6], (double)al[7]);
				return ior;
			} else {
				return null;
			}
		}

		/// <summary>
		/// Points are laid out from (0,0) at the bottom-left, up the left side, across the top and
		/// down the right; the final loop then shifts every point by half the width and depth.
		/// Lengths stay unscaled, and moltl only decides, against the local 0.001 threshold,
		/// whether the four web fillets are drawn (16 points, -ri on each arc's first point).
		/// Example: w 100, h 200, tw 6, tf 10, ri 8 puts point 2 at (39,10), then (-11,-90) after
		/// the shift.
		/// </summary>
		public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto) {
			double tt = 0.001;
			double w = this.overallwidth;
			double h = this.overalldepth;
			double tw = this.webthickness;
			double tf = this.flangethickness;
			double ri = this.filletradius;

			conto = new double[1][][];

			if(ri * moltl > tt) {
				conto[0] = new double[16][];

				conto[0][0] = new double[] { 0, 0, 0 };
				conto[0][1] = new double[] { 0, tf, 0 };
				conto[0][2] = new double[] { 0.5 * (w - tw) - ri, tf, -ri };
				conto[0][3] = new double[] { 0.5 * (w - tw), tf + ri, 0 };
				conto[0][4] = new double[] { 0.5 * (w - tw), h - (tf + ri), -ri };
				conto[0][5] = new double[] { 0.5 * (w - tw) - ri, h - tf, 0 };
				conto[0][6] = new double[] { 0, h - tf, 0 };
				conto[0][7] = new double[] { 0, h, 0 };
				conto[0][8] = new double[] { w, h, 0 };
				conto[0][9] = new double[] { w, h - tf, 0 };
				conto[0][10] = new double[] { 0.5 * (w + tw) + ri, h - tf, -ri };
				conto[0][11] = new double[] { 0.5 * (w + tw), h - (tf + ri), 0 };
				conto[0][12] = new double[] { 0.5 * (w + tw), tf + ri, -ri };
				conto[0][13] = new double[] { 0.5 * (w + tw) + ri, tf, 0 };
				conto[0][14] = new double[] { w, tf, 0 };
				conto[0][15] = new double[] { w, 0, 0 };
			} else {
				conto[0] = new double[13][];

				conto[0][0] = new double[] { 0, 0, 0 };
				conto[0][1] = new double[] { 0, tf, 0 };
				conto[0][2] = new double[] { 0.5 * (w - tw), tf, 0 };
				conto[0][3] = new double[] { 0.5 * (w - tw), h - tf, 0 };
				conto[0][4] = new double[] { 0, h - tf, 0 };
				conto[0][5] = new double[] { 0, h, 0 };
				conto[0][6] = new double[] { w, h, 0 };
				conto[0][7] = new double[] { w, h - tf, 0 };
				conto[0][8] = new double[] { 0.5 * (w + tw), h - tf, 0 };
				conto[0][9] = new double[] { 0.5 * (w + tw), tf + ri, -ri };
				conto[0][10] = new double[] { 0.5 * (w + tw), tf, 0 };
				conto[0][11] = new double[] { w, tf, 0 };
				conto[0][12] = new double[] { w, 0, 0 };
			}
			for(int j = 0; j < conto[0].Length; j++) {
				conto[0][j][0] -= 0.5 * w;
				conto[0][j][1] -= 0.5 * h;
			}
			return true;
		}

		/// <summary>
		/// Scans ProfLib in order and returns the first ProfArchI whose Base, Altezza, a, e and r
		/// are each within TALVIVIK.ProfArch.toll of this profile's width, depth, web thickness,
		/// flange thickness and fillet radius times molt. Entries of other types are skipped, and
		/// null means no match.
		/// </summary>
		public TALVIVIK.ProfArchI Trova(double molt, System.Collections.ArrayList ProfLib) {
			foreach(TALVIVIK.ProfArch profdesc in ProfLib) {
				if(profdesc is TALVIVIK.ProfArchI) {
					TALVIVIK.ProfArchI pai = (TALVIVIK.ProfArchI)profdesc;
					if(System.Math.Abs(molt * this.overallwidth - pai.Base) > TALVIVIK.ProfArch.toll) {
						continue;
					}
					if(System.Math.Abs(molt * this.overalldepth - pai.Altezza) > TALVIVIK.ProfArch.toll) {
						continue;
					}
					if(System.Math.Abs(molt * this.webthickness - pai.a) > TALVIVIK.ProfArch.toll) {
						continue;
					}
					if(System.Math.Abs(molt * this.flangethickness - pai.e) > TALVIVIK.ProfArch.toll) {
						continue;
					}
					if(System.Math.Abs(molt * this.filletradius - pai.r) > TALVIVIK.ProfArch.toll) {
						continue;
					}

					return pai;
				}
			}
			return null;
		}
	}

}
