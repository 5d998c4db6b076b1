using System;
using System.Collections;

namespace MyUtils
{
	/// <summary>
	/// Vector geometry of the structure model. A point or vector is a double[] of 2 or 3
	/// components; a rotation matrix is a double[3][] whose rows are the local axes in global
	/// coordinates; a reference frame (riferimento) is a double[4][]: origin, then the x, y and z
	/// unit axes. Polygons are double[][] without the closing point repeated.
	/// </summary>
	public static class MyGeomUtil
	{
		const double eps = 1.0e-10;

		// ---------------- vectors ----------------

		public static double ProdScal(double[] a, double[] b)
		{
			double s = 0;
			for (int i = 0; i < Math.Min(a.Length, b.Length); i++) s += a[i] * b[i];
			return s;
		}

		public static void ProdVett(double[] a, double[] b, ref double[] c)
		{
			double[] r = new double[3];
			r[0] = a[1] * b[2] - a[2] * b[1];
			r[1] = a[2] * b[0] - a[0] * b[2];
			r[2] = a[0] * b[1] - a[1] * b[0];
			if (c == null || c.Length < 3) c = new double[3];
			for (int i = 0; i < 3; i++) c[i] = r[i];
		}

		/// <summary>(p1 - p0) x (p2 - p0): normal of the triangle p0, p1, p2 by its turning sense.</summary>
		public static void ProdVett(double[] p1, double[] p2, double[] p0, ref double[] c)
		{
			ProdVett(Diff(p1, p0), Diff(p2, p0), ref c);
		}

		/// <summary>Copies v into dst, in place when dst already has room for it.</summary>
		static void Copia(ref double[] dst, double[] v)
		{
			if (dst == null || dst.Length < v.Length) dst = new double[v.Length];
			for (int i = 0; i < v.Length; i++) dst[i] = v[i];
		}

		static double[] Diff(double[] a, double[] b)
		{
			double[] d = new double[3];
			for (int i = 0; i < Math.Min(3, Math.Min(a.Length, b.Length)); i++) d[i] = a[i] - b[i];
			return d;
		}

		/// <summary>Makes v a unit vector and returns its former length (v is left as it is when null).</summary>
		public static double Normalizza(ref double[] v)
		{
			double m = Math.Sqrt(ProdScal(v, v));
			if (m > eps) for (int i = 0; i < v.Length; i++) v[i] /= m;
			return m;
		}

		public static double Distanza(double[] a, double[] b)
		{
			double s = 0;
			for (int i = 0; i < Math.Min(a.Length, b.Length); i++) s += (a[i] - b[i]) * (a[i] - b[i]);
			return Math.Sqrt(s);
		}

		/// <summary>Distance in plan (x, y only).</summary>
		public static double Distaori(double[] a, double[] b)
		{
			return Math.Sqrt((a[0] - b[0]) * (a[0] - b[0]) + (a[1] - b[1]) * (a[1] - b[1]));
		}

		/// <summary>Unit vector from p1 to p2, with as many components as v holds.</summary>
		public static void Versore(double[] p1, double[] p2, ref double[] v)
		{
			for (int i = 0; i < v.Length; i++) v[i] = p2[i] - p1[i];
			Normalizza(ref v);
		}

		public static double[] Versore(double[] p1, double[] p2)
		{
			double[] v = new double[Math.Min(p1.Length, p2.Length)];
			Versore(p1, p2, ref v);
			return v;
		}

		/// <summary>True when the segment p1-p2 is vertical: its plan length over its length is below toll.</summary>
		public static bool IsVert(double[] p1, double[] p2, double toll)
		{
			double l = Distanza(p1, p2);
			if (l < eps) return false;
			return Distaori(p1, p2) / l < toll;
		}

		/// <summary>True when the vector v is vertical: its plan length over its length is below toll.</summary>
		public static bool IsVert(double[] v, double toll)
		{
			return IsVert(new double[3], v, toll);
		}

		/// <summary>True when the segment p1-p2 is horizontal: its rise over its length is below toll.</summary>
		public static bool IsOrizz(double[] p1, double[] p2, double toll)
		{
			double l = Distanza(p1, p2);
			if (l < eps) return false;
			return Math.Abs(p2[2] - p1[2]) / l < toll;
		}

		/// <summary>True when p3 lies within toll of the line through p1 and p2.</summary>
		public static bool Puncollin(double[] p1, double[] p2, double[] p3, double toll)
		{
			return DistPuntoRetta(p3, p1, p2) < toll;
		}

		/// <summary>Distance of p from the line through l1 and l2 (2 or 3 components).</summary>
		public static double DistPuntoRetta(double[] p, double[] l1, double[] l2)
		{
			double[] d = Diff(l2, l1), w = Diff(p, l1);
			double ll = ProdScal(d, d);
			if (ll < eps) return Distanza(p, l1);
			double[] c = new double[3];
			ProdVett(d, w, ref c);
			return Math.Sqrt(ProdScal(c, c) / ll);
		}

		// ---------------- planes and frames ----------------

		/// <summary>Unit normal of the plane through the three points piano[0..2].</summary>
		public static void VersNormPiano(double[][] piano, ref double[] v)
		{
			ProdVett(piano[1], piano[2], piano[0], ref v);
			Normalizza(ref v);
		}

		/// <summary>Distance of p from the plane through the three points piano[0..2].</summary>
		public static double DistanzaPuntoPiano(double[] p, double[][] piano)
		{
			double[] n = new double[3];
			VersNormPiano(piano, ref n);
			return Math.Abs(ProdScal(Diff(p, piano[0]), n));
		}

		/// <summary>True when the plane through p0, p1, p2 is vertical: its normal's z within toll of zero.</summary>
		public static bool PianoVertic(double[] p0, double[] p1, double[] p2, double toll)
		{
			double[] n = new double[3];
			VersNormPiano(new double[][] { p0, p1, p2 }, ref n);
			return Math.Abs(n[2]) < toll;
		}

		/// <summary>Projection of p on the plane through q with normal n.</summary>
		public static double[] ProiezPuntoPiano(double[] p, double[] q, double[] n)
		{
			double[] u = (double[])n.Clone();
			Normalizza(ref u);
			double d = ProdScal(Diff(p, q), u);
			double[] r = new double[3];
			for (int i = 0; i < 3; i++) r[i] = p[i] - d * u[i];
			return r;
		}

		/// <summary>
		/// Picks three points of the polygon that span its plane: the first, the farthest from it,
		/// and the one farthest from their line, which must be more than toll off it.
		/// </summary>
		public static bool Punpiano(double[][] punti, ref double[][] punpia, double toll)
		{
			int n = punti.Length;
			if (n < 3) return false;
			int i1 = 0;
			double dmax = -1;
			for (int i = 1; i < n; i++)
			{
				double d = Distanza(punti[0], punti[i]);
				if (d > dmax) { dmax = d; i1 = i; }
			}
			int i2 = -1;
			dmax = -1;
			for (int i = 1; i < n; i++)
			{
				if (i == i1) continue;
				double d = DistPuntoRetta(punti[i], punti[0], punti[i1]);
				if (d > dmax) { dmax = d; i2 = i; }
			}
			if (i2 < 0 || dmax <= toll) return false;
			// The three points keep the polygon's order, so the normal keeps its turning sense.
			int[] ind = { 0, Math.Min(i1, i2), Math.Max(i1, i2) };
			if (punpia == null) punpia = MyUtil.IniMat(3, 3);
			for (int k = 0; k < 3; k++)
			{
				if (punpia[k] == null) punpia[k] = new double[3];
				for (int j = 0; j < 3; j++) punpia[k][j] = punti[ind[k]][j];
			}
			return true;
		}

		public static bool Punpiano(double[][] punti, ref double[][] punpia)
		{
			return Punpiano(punti, ref punpia, 0.0);
		}

		/// <summary>
		/// Rotation matrix of the frame with x from p1 to p2, y toward p3 in the plane of the three
		/// points, z = x ^ y.
		/// </summary>
		public static void Lambda(double[] p1, double[] p2, double[] p3, ref double[][] mat)
		{
			double[] x = Diff(p2, p1), w = Diff(p3, p1), z = new double[3], y = new double[3];
			Normalizza(ref x);
			ProdVett(x, w, ref z);
			Normalizza(ref z);
			ProdVett(z, x, ref y);
			Copia(ref mat[0], x); Copia(ref mat[1], y); Copia(ref mat[2], z);
		}

		/// <summary>Inverse of a 3x3 matrix; false when it is singular.</summary>
		public static bool Invmat(double[][] m, ref double[][] inv)
		{
			double det = m[0][0] * (m[1][1] * m[2][2] - m[1][2] * m[2][1])
					   - m[0][1] * (m[1][0] * m[2][2] - m[1][2] * m[2][0])
					   + m[0][2] * (m[1][0] * m[2][1] - m[1][1] * m[2][0]);
			if (Math.Abs(det) < eps) return false;
			double[][] r = MyUtil.IniMat(3, 3);
			for (int i = 0; i < 3; i++)
				for (int j = 0; j < 3; j++)
				{
					int a = (j + 1) % 3, b = (j + 2) % 3, c = (i + 1) % 3, d = (i + 2) % 3;
					r[i][j] = (m[a][c] * m[b][d] - m[a][d] * m[b][c]) / det;
				}
			for (int i = 0; i < 3; i++) Copia(ref inv[i], r[i]);
			return true;
		}

		/// <summary>Local to global: glo = ori + antimat * loc (antimat is the inverse rotation).</summary>
		public static void Locglo(double[] loc, ref double[] glo, double[] ori, double[][] antimat)
		{
			double[] r = new double[3];
			for (int i = 0; i < 3; i++)
				r[i] = ori[i] + antimat[i][0] * loc[0] + antimat[i][1] * loc[1] + antimat[i][2] * loc[2];
			Copia(ref glo, r);
		}

		/// <summary>Global to local: loc = mat * (glo - ori).</summary>
		public static void Gloloc(double[] glo, ref double[] loc, double[] ori, double[][] mat)
		{
			double[] d = Diff(glo, ori), r = new double[3];
			for (int i = 0; i < 3; i++) r[i] = ProdScal(mat[i], d);
			Copia(ref loc, r);
		}

		/// <summary>Local to global in the frame rif (origin and three axes).</summary>
		public static void Locglo(double[] loc, ref double[] glo, double[][] rif)
		{
			double[] r = new double[3];
			for (int i = 0; i < 3; i++)
				r[i] = rif[0][i] + loc[0] * rif[1][i] + loc[1] * rif[2][i] + loc[2] * rif[3][i];
			Copia(ref glo, r);
		}

		/// <summary>Global to local in the frame rif (origin and three unit axes).</summary>
		public static void Gloloc(double[] glo, ref double[] loc, double[][] rif)
		{
			double[] d = Diff(glo, rif[0]), r = new double[3];
			for (int i = 0; i < 3; i++) r[i] = ProdScal(rif[i + 1], d);
			Copia(ref loc, r);
		}

		/// <summary>The frame [ori, a1, a2, a3] as one 4x3 matrix.</summary>
		public static void Mattrasf(double[] ori, double[] a1, double[] a2, double[] a3, ref double[][] rif)
		{
			rif = new double[][] { (double[])ori.Clone(), (double[])a1.Clone(), (double[])a2.Clone(), (double[])a3.Clone() };
		}

		/// <summary>In-plane coordinates of (x, y, z): rows 0 and 1 of mat taken from ori.</summary>
		public static void ToRifPia(double[][] mat, double[] ori, double x, double y, double z, ref double u, ref double v)
		{
			double[] d = { x - ori[0], y - ori[1], z - ori[2] };
			u = ProdScal(mat[0], d);
			v = ProdScal(mat[1], d);
		}

		public static double[] ToRifPia(double[][] mat, double[] ori, double[] p)
		{
			double[] r = new double[2];
			ToRifPia(mat, ori, p[0], p[1], p[2], ref r[0], ref r[1]);
			return r;
		}

		/// <summary>Frame of the plane through p0, p1, p2: origin p0, x toward p1, y in the plane, z normal.</summary>
		public static void MatPianoPer3Punti(double[] p0, double[] p1, double[] p2, ref double[][] rif)
		{
			double[][] m = MyUtil.IniMat(3, 3);
			Lambda(p0, p1, p2, ref m);
			rif = new double[][] { (double[])p0.Clone(), m[0], m[1], m[2] };
		}

		/// <summary>Plane coordinates (u, v) of a global point in the frame rif.</summary>
		public static void RifPia(double[][] rif, double x, double y, double z, ref double u, ref double v)
		{
			double[] d = { x - rif[0][0], y - rif[0][1], z - rif[0][2] };
			u = ProdScal(rif[1], d);
			v = ProdScal(rif[2], d);
		}

		/// <summary>Global point of the plane coordinates (u, v) in the frame rif.</summary>
		public static void RifGlobPia(double[][] rif, double u, double v, ref double x, ref double y, ref double z)
		{
			x = rif[0][0] + u * rif[1][0] + v * rif[2][0];
			y = rif[0][1] + u * rif[1][1] + v * rif[2][1];
			z = rif[0][2] + u * rif[1][2] + v * rif[2][2];
		}

		/// <summary>Plane coordinates in the frame rif of the closed polyline of nodes ind.</summary>
		public static void GloPiaClosedPolyLine(double[][] coords, int[] ind, double[][] rif, ref double[][] loc)
		{
			loc = new double[ind.Length][];
			for (int i = 0; i < ind.Length; i++)
			{
				double[] p = coords[ind[i]];
				loc[i] = new double[2];
				RifPia(rif, p[0], p[1], p[2], ref loc[i][0], ref loc[i][1]);
			}
		}

		/// <summary>Global points of plane points of the frame rif.</summary>
		public static void PiaGloPntVett(double[][] loc, double[][] rif, ref double[][] glo)
		{
			glo = new double[loc.Length][];
			for (int i = 0; i < loc.Length; i++)
			{
				glo[i] = new double[3];
				RifGlobPia(rif, loc[i][0], loc[i][1], ref glo[i][0], ref glo[i][1], ref glo[i][2]);
			}
		}

		/// <summary>True when at least one node of ind has coordinate idir within [zinf - toll, zsup + toll].</summary>
		public static bool Entroquote(int[] ind, double[][] coords, double zinf, double zsup, double toll, int idir)
		{
			foreach (int i in ind)
				if (coords[i][idir] >= zinf - toll && coords[i][idir] <= zsup + toll) return true;
			return false;
		}

		// ---------------- 2D lines, segments, polygons ----------------

		/// <summary>
		/// Crossing of the horizontal line at height yliv with the segment (x1,y1)-(x2,y2). The
		/// lower end counts and the upper end does not, so a polygon vertex on the line is counted
		/// once.
		/// </summary>
		public static bool IntersYliv(double yliv, double x1, double y1, double x2, double y2, ref double x, ref double y)
		{
			if (!((y1 <= yliv && yliv < y2) || (y2 <= yliv && yliv < y1))) return false;
			x = x1 + (x2 - x1) * (yliv - y1) / (y2 - y1);
			y = yliv;
			return true;
		}

		/// <summary>Crossing of the line through points 1 and 2 with the line through 3 and 4; false when parallel.</summary>
		public static bool IntersRettaRetta(double x1, double y1, double x2, double y2, double x3, double y3, double x4, double y4, ref double x, ref double y)
		{
			double den = (x2 - x1) * (y4 - y3) - (y2 - y1) * (x4 - x3);
			if (Math.Abs(den) < eps) return false;
			double s = ((x3 - x1) * (y4 - y3) - (y3 - y1) * (x4 - x3)) / den;
			x = x1 + s * (x2 - x1);
			y = y1 + s * (y2 - y1);
			return true;
		}

		/// <summary>
		/// Crossing of segments 1-2 and 3-4: sl and st are the crossing's parameters (0..1) on each.
		/// </summary>
		public static inters InterSegmentoSegmento(double x1, double y1, double x2, double y2, double x3, double y3, double x4, double y4, out double sl, out double st)
		{
			sl = st = 0;
			double den = (x2 - x1) * (y4 - y3) - (y2 - y1) * (x4 - x3);
			if (Math.Abs(den) < eps) return inters.fuori;
			sl = ((x3 - x1) * (y4 - y3) - (y3 - y1) * (x4 - x3)) / den;
			st = ((x3 - x1) * (y2 - y1) - (y3 - y1) * (x2 - x1)) / den;
			if (sl < -eps || sl > 1 + eps || st < -eps || st > 1 + eps) return inters.fuori;
			return inters.si;
		}

		/// <summary>True when the lines a1-b1 and a2-b2 in space meet: coplanar within toll and not parallel.</summary>
		public static inters SeIntersRettaRetta(double[] a1, double[] b1, double[] a2, double[] b2, double toll)
		{
			double[] d1 = Diff(b1, a1), d2 = Diff(b2, a2), n = new double[3];
			ProdVett(d1, d2, ref n);
			double nn = Normalizza(ref n);
			if (nn < eps * Math.Max(1.0, Math.Sqrt(ProdScal(d1, d1) * ProdScal(d2, d2)))) return inters.fuori;
			return Math.Abs(ProdScal(Diff(a2, a1), n)) < toll ? inters.si : inters.fuori;
		}

		/// <summary>
		/// Position of p against the segment a-b: fuori more than toll off it, esterno within toll
		/// of an end, interno between the ends.
		/// </summary>
		public static punto_segmento PuntoInSegmento(double[] a, double[] b, double[] p, double toll)
		{
			if (Distanza(p, a) <= toll || Distanza(p, b) <= toll) return punto_segmento.esterno;
			if (DistPuntoRetta(p, a, b) > toll) return punto_segmento.fuori;
			double[] d = Diff(b, a);
			double t = ProdScal(Diff(p, a), d) / ProdScal(d, d);
			return (t > 0 && t < 1) ? punto_segmento.interno : punto_segmento.fuori;
		}

		public static punto_segmento PuntoInSegmento(double[] a, double[] b, double[] p)
		{
			return PuntoInSegmento(a, b, p, 1.0e-6);
		}

		/// <summary>Position of the 2D point p against the closed polygon (ray parity, boundary within 1e-6).</summary>
		public static punto_poligono PuntoPolig(double[] p, double[][] poli)
		{
			int n = poli.Length, nint = 0;
			double x = 0, y = 0;
			for (int i = 0; i < n; i++)
			{
				double[] a = poli[i], b = poli[(i + 1) % n];
				if (PuntoInSegmento(new double[] { a[0], a[1], 0 }, new double[] { b[0], b[1], 0 }, new double[] { p[0], p[1], 0 }) != punto_segmento.fuori)
					return punto_poligono.confine;
				if (IntersYliv(p[1], a[0], a[1], b[0], b[1], ref x, ref y) && x > p[0]) nint++;
			}
			return (nint % 2 == 1) ? punto_poligono.dentro : punto_poligono.fuori;
		}

		/// <summary>Signed area of a 2D polygon: positive when counter-clockwise.</summary>
		public static double Area(double[][] poli)
		{
			double a = 0;
			int n = poli.Length;
			for (int i = 0; i < n; i++)
				a += poli[i][0] * poli[(i + 1) % n][1] - poli[(i + 1) % n][0] * poli[i][1];
			return 0.5 * a;
		}

		/// <summary>True when the rectangles [min1, max1] and [min2, max2] overlap.</summary>
		public static bool IntersRettangoli(double[] min1, double[] max1, double[] min2, double[] max2)
		{
			for (int k = 0; k < 2; k++)
				if (Math.Max(min1[k], max1[k]) < Math.Min(min2[k], max2[k]) || Math.Max(min2[k], max2[k]) < Math.Min(min1[k], max1[k]))
					return false;
			return true;
		}

		public static void RovesciaContorno(ref double[][] conto)
		{
			Array.Reverse(conto);
		}

		public static void RovesciaProfilo(ref double[][][] contorni)
		{
			foreach (double[][] c in contorni) Array.Reverse(c);
		}

		/// <summary>
		/// Orders the outlines of each component of a section: the first clockwise, the holes
		/// counter-clockwise.
		/// </summary>
		public static void ControlloVersoContorni(ref double[][][][] contorno)
		{
			foreach (double[][][] comp in contorno)
				for (int j = 0; j < comp.Length; j++)
				{
					double a = Area(comp[j]);
					if ((j == 0 && a > 0) || (j > 0 && a < 0)) Array.Reverse(comp[j]);
				}
		}

		/// <summary>
		/// First crossing of the polyline with itself: ni is the index of the first point after the
		/// crossing segment's start, nf of the segment it crosses; false when it does not cross.
		/// </summary>
		public static bool PuntiIncrocio(double[][] pl, ref int ni, ref int nf)
		{
			double sl, st;
			for (int i = 0; i < pl.Length - 1; i++)
				for (int j = i + 2; j < pl.Length - 1; j++)
					if (InterSegmentoSegmento(pl[i][0], pl[i][1], pl[i + 1][0], pl[i + 1][1],
						pl[j][0], pl[j][1], pl[j + 1][0], pl[j + 1][1], out sl, out st) == inters.si
						&& sl > eps && sl < 1 - eps && st > eps && st < 1 - eps)
					{
						ni = i + 1;
						nf = j + 1;
						return true;
					}
			return false;
		}

		/// <summary>[axis][min, max] of the first outline of a group.</summary>
		public static double[][] Confini(double[][][] gruppo)
		{
			double[][] e = MyUtil.Estremi(gruppo[0]);
			return new double[][] { e[0], e[1] };
		}

		/// <summary>
		/// Groups closed outlines into an outer one with the holes inside it. Outlines lying in a
		/// hole are given back in rimasti for another pass (null when none).
		/// </summary>
		public static bool OrganizzaContorni(double[][][] contorni, ref double[][][][] gruppi, ref double[][][] rimasti)
		{
			if (contorni == null || contorni.Length == 0) return false;
			int n = contorni.Length;
			int[] ord = new int[n];
			double[] aree = new double[n];
			for (int i = 0; i < n; i++) { ord[i] = i; aree[i] = -Math.Abs(Area(contorni[i])); }
			Array.Sort(aree, ord);
			ArrayList esterni = new ArrayList(), resto = new ArrayList();
			foreach (int i in ord)
			{
				ArrayList padre = null;
				foreach (ArrayList g in esterni)
					if (PuntoPolig(contorni[i][0], (double[][])g[0]) == punto_poligono.dentro) { padre = g; break; }
				if (padre == null) { ArrayList g = new ArrayList(); g.Add(contorni[i]); esterni.Add(g); continue; }
				bool inbuco = false;
				for (int k = 1; k < padre.Count; k++)
					if (PuntoPolig(contorni[i][0], (double[][])padre[k]) == punto_poligono.dentro) inbuco = true;
				if (inbuco) resto.Add(contorni[i]); else padre.Add(contorni[i]);
			}
			gruppi = new double[esterni.Count][][][];
			for (int i = 0; i < esterni.Count; i++) gruppi[i] = (double[][][])((ArrayList)esterni[i]).ToArray(typeof(double[][]));
			rimasti = resto.Count > 0 ? (double[][][])resto.ToArray(typeof(double[][])) : null;
			return true;
		}

		/// <summary>Each group gets its outer outline counter-clockwise and its holes clockwise.</summary>
		public static void DisengageVoids(ref double[][][][] gruppi)
		{
			foreach (double[][][] g in gruppi)
				for (int j = 0; j < g.Length; j++)
				{
					double a = Area(g[j]);
					if ((j == 0 && a < 0) || (j > 0 && a > 0)) Array.Reverse(g[j]);
				}
		}

		/// <summary>
		/// Crossings of the groups' outlines with the line where coordinate idir equals val: the
		/// other coordinate of each, ascending; values within toll count once.
		/// </summary>
		public static bool IntersezioniContorni(double[][][][] gruppi, int idir, double val, double toll, ref double[] valint)
		{
			ArrayList l = new ArrayList();
			int o = 1 - idir;
			double x = 0, y = 0;
			foreach (double[][][] g in gruppi)
				foreach (double[][] c in g)
					for (int i = 0; i < c.Length; i++)
					{
						double[] a = c[i], b = c[(i + 1) % c.Length];
						if (IntersYliv(val, a[o], a[idir], b[o], b[idir], ref x, ref y))
						{
							bool c0 = false;
							foreach (double v in l) if (Math.Abs(v - x) < toll * 1.0e-3) c0 = true;
							if (!c0) l.Add(x);
						}
					}
			l.Sort();
			valint = (double[])l.ToArray(typeof(double));
			return valint.Length > 0;
		}

		// ---------------- fillets and arcs ----------------

		/// <summary>
		/// Fillet of radius r at the corner 2 between sides 2-1 and 2-3: pa is its tangent point on
		/// side 2-1, pb on side 2-3. False when the sides are in line or too short.
		/// </summary>
		public static bool Raccorda(double r, double x1, double y1, double x2, double y2, double x3, double y3, ref double[] pa, ref double[] pb)
		{
			double[] u = { x1 - x2, y1 - y2 }, w = { x3 - x2, y3 - y2 };
			double lu = Normalizza(ref u), lw = Normalizza(ref w);
			double cosa = u[0] * w[0] + u[1] * w[1];
			if (lu < eps || lw < eps || Math.Abs(cosa) > 1 - 1.0e-9) return false;
			double t = r / Math.Tan(0.5 * Math.Acos(cosa));
			if (t > lu + eps || t > lw + eps) return false;
			pa[0] = x2 + t * u[0]; pa[1] = y2 + t * u[1];
			pb[0] = x2 + t * w[0]; pb[1] = y2 + t * w[1];
			return true;
		}

		/// <summary>
		/// Points of the fillet of radius r at corner 2 (sides 2-1 and 2-3), from the tangent
		/// point on 2-1 to the one on 2-3, one every deltang radians at most.
		/// </summary>
		public static bool CreaPuntiRaccordo(double r, double deltang, double x1, double y1, double x2, double y2, double x3, double y3, ref double[][] punti)
		{
			double[] pa = new double[2], pb = new double[2];
			if (!Raccorda(r, x1, y1, x2, y2, x3, y3, ref pa, ref pb)) return false;
			double[] u = { x1 - x2, y1 - y2 }, w = { x3 - x2, y3 - y2 }, bis = new double[2];
			Normalizza(ref u); Normalizza(ref w);
			bis[0] = u[0] + w[0]; bis[1] = u[1] + w[1];
			Normalizza(ref bis);
			double dc = Math.Sqrt(r * r + Math.Pow(Distanza(pa, new double[] { x2, y2 }), 2));
			double[] c = { x2 + dc * bis[0], y2 + dc * bis[1] };
			return Arco(c, r, pa, pb, deltang, ref punti);
		}

		/// <summary>
		/// Points of the arc of radius r from p1 to p2 turning clockwise (the centre on the right
		/// of p1-p2), one every deltang radians at most; false when the chord exceeds the diameter.
		/// </summary>
		public static bool CreaArco(double r, double deltang, double x1, double y1, double x2, double y2, ref double[][] punti)
		{
			double dx = x2 - x1, dy = y2 - y1, l = Math.Sqrt(dx * dx + dy * dy);
			if (l < eps || l > 2 * r + eps) return false;
			double h = Math.Sqrt(Math.Max(r * r - 0.25 * l * l, 0));
			double[] c = { 0.5 * (x1 + x2) + h * dy / l, 0.5 * (y1 + y2) - h * dx / l };
			return Arco(c, r, new double[] { x1, y1 }, new double[] { x2, y2 }, deltang, ref punti);
		}

		static bool Arco(double[] c, double r, double[] pa, double[] pb, double deltang, ref double[][] punti)
		{
			double a1 = Math.Atan2(pa[1] - c[1], pa[0] - c[0]), a2 = Math.Atan2(pb[1] - c[1], pb[0] - c[0]);
			double da = a2 - a1;
			while (da > Math.PI) da -= 2 * Math.PI;
			while (da < -Math.PI) da += 2 * Math.PI;
			int n = Math.Max(1, (int)Math.Ceiling(Math.Abs(da) / Math.Max(deltang, 1.0e-3)));
			punti = new double[n + 1][];
			for (int i = 0; i <= n; i++)
			{
				double a = a1 + da * i / n;
				punti[i] = new double[] { c[0] + r * Math.Cos(a), c[1] + r * Math.Sin(a) };
			}
			return true;
		}
	}
}
