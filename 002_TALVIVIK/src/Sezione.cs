using System;
using System.IO;
using MyUtils;

namespace TALVIVIK
{
	/// <summary>
	/// Cross-section of a beam, in the model's length unit (cm). area[0] is the area, area[1] and
	/// area[2] the shear areas along the height and along the base; inerzia[0] is the torsion
	/// constant, inerzia[1] and inerzia[2] the moments of inertia about the height axis and about
	/// the base axis. Outlines (CreaContorno) are centred on the origin, x along the base.
	/// </summary>
	public abstract class Sezione : ITipo
	{
		public static double toll = 0.01;

		public int punmat;
		public string CodiceTipo;
		public double Base, Altezza;
		public double spe1, spe2, spe3, spe4;
		public double[] area;
		public double[] inerzia;
		public int numcomponenti = 1;

		protected Sezione(int pmat, string tipo, double b, double h, double s1, double s2, double s3, double s4,
			double a1, double a2, double a3, double i1, double i2, double i3)
		{
			punmat = pmat;
			CodiceTipo = tipo;
			Base = b; Altezza = h;
			spe1 = s1; spe2 = s2; spe3 = s3; spe4 = s4;
			area = new double[] { a1, a2, a3 };
			inerzia = new double[] { i1, i2, i3 };
		}

		public virtual string LabelTipo()
		{
			return CodiceTipo + " " + (Base * 10.0).ToString() + " x " + (Altezza * 10.0).ToString();
		}

		/// <summary>Computes area[] and inerzia[] from the dimensions.</summary>
		public virtual void Calgeo()
		{
		}

		/// <summary>
		/// Outline as [component][loop][vertex][x, y]; loop 0 is the outer one, the others holes.
		/// False when the section has no outline.
		/// </summary>
		public virtual bool CreaContorno(out double[][][][] ContornoLocale)
		{
			ContornoLocale = null;
			return false;
		}

		/// <summary>
		/// Area, centroid and central moments of inertia (jx about the x axis, jy about the y
		/// axis) of the closed polygon (x[i], y[i]), i &lt; n; holes are joined to the outline by
		/// a cut walked both ways.
		/// </summary>
		protected static void inerzi(int n, double[] x, double[] y, ref double a, ref double xg, ref double yg, ref double jx, ref double jy)
		{
			double s = 0, sx = 0, sy = 0, sxx = 0, syy = 0;
			for (int i = 0; i < n; i++)
			{
				int j = (i + 1) % n;
				double c = x[i] * y[j] - x[j] * y[i];
				s += c;
				sx += (x[i] + x[j]) * c;
				sy += (y[i] + y[j]) * c;
				sxx += (y[i] * y[i] + y[i] * y[j] + y[j] * y[j]) * c;
				syy += (x[i] * x[i] + x[i] * x[j] + x[j] * x[j]) * c;
			}
			a = s / 2.0;
			if (Math.Abs(a) < 1.0e-12) { xg = yg = jx = jy = 0; a = 0; return; }
			xg = sx / (6.0 * a);
			yg = sy / (6.0 * a);
			jx = sxx / 12.0 - a * yg * yg;
			jy = syy / 12.0 - a * xg * xg;
			if (a < 0) { a = -a; jx = -jx; jy = -jy; }
		}

		/// <summary>Torsion constant of a thin strip of length l and thickness t: l t^3 / 3 (1 - 0.63 t / l).</summary>
		protected static double Fjtors(double l, double t)
		{
			if (l <= 0 || t <= 0) return 0;
			double lm = Math.Max(l, t), tm = Math.Min(l, t);
			return lm * tm * tm * tm / 3.0 * (1.0 - 0.63 * tm / lm);
		}

		public virtual bool Uguale(ITipo scheda2)
		{
			Sezione s = scheda2 as Sezione;
			if (s == null || s.GetType() != GetType() || s.punmat != punmat) return false;
			if (!string.Equals(s.CodiceTipo, CodiceTipo)) return false;
			double[] a = { Base, Altezza, spe1, spe2, spe3, spe4 }, b = { s.Base, s.Altezza, s.spe1, s.spe2, s.spe3, s.spe4 };
			for (int i = 0; i < a.Length; i++)
				if (Math.Abs(a[i] - b[i]) > toll) return false;
			return true;
		}

		/// <summary>
		/// Three lines: code and one-based material, the six dimensions, then the three areas
		/// and three inertias.
		/// </summary>
		public virtual void Scrivi(StreamWriter sr)
		{
			sr.WriteLine(CodiceTipo + "   " + (punmat + 1).ToString());
			sr.WriteLine(Base + "   " + Altezza + "   " + spe1 + "   " + spe2 + "   " + spe3 + "   " + spe4);
			sr.WriteLine(area[0] + "   " + area[1] + "   " + area[2] + "   " + inerzia[0] + "   " + inerzia[1] + "   " + inerzia[2]);
		}

		/// <summary>Rectangle b x h centred on the origin, walked clockwise.</summary>
		protected static double[][] Rettangolo(double b, double h)
		{
			return new double[][] { new double[] { -b / 2, -h / 2 }, new double[] { -b / 2, h / 2 },
				new double[] { b / 2, h / 2 }, new double[] { b / 2, -h / 2 } };
		}

		/// <summary>Circle of radius r as a polygon of n vertices, clockwise.</summary>
		protected static double[][] Cerchio(double r, int n)
		{
			double[][] p = new double[n][];
			for (int i = 0; i < n; i++)
			{
				double a = -2.0 * Math.PI * i / n;
				p[i] = new double[] { r * Math.Cos(a), r * Math.Sin(a) };
			}
			return p;
		}

		/// <summary>
		/// Properties from the outline given by CreaContorno (holes subtracted). A vertex with a
		/// third value r makes the side to the next vertex an arc of radius |r|, bulging to the
		/// right of the walk for r &gt; 0 and to the left for r &lt; 0.
		/// </summary>
		protected void CalgeoDaContorno()
		{
			double[][][][] c;
			if (!CreaContorno(out c)) return;
			double at = 0, sx = 0, sy = 0, jxo = 0, jyo = 0;
			foreach (double[][][] comp in c)
				for (int k = 0; k < comp.Length; k++)
				{
					int n = comp[k].Length;
					double[] x = new double[n], y = new double[n];
					for (int i = 0; i < n; i++) { x[i] = comp[k][i][0]; y[i] = comp[k][i][1]; }
					double a = 0, xg = 0, yg = 0, jx = 0, jy = 0;
					inerzi(n, x, y, ref a, ref xg, ref yg, ref jx, ref jy);
					// inerzi gives the polygon's values as for a counter-clockwise walk; the arcs'
					// circular segments are added with the same turn.
					double[] m = { a, a * xg, a * yg, jx + a * yg * yg, jy + a * xg * xg };
					double verso = MyGeomUtil.Area(comp[k]) < 0 ? -1 : 1;
					for (int i = 0; i < n; i++)
						if (comp[k][i].Length > 2 && comp[k][i][2] != 0) Segmento(comp[k][i], comp[k][(i + 1) % n], verso, m);
					double sg = k == 0 ? 1 : -1;
					at += sg * m[0]; sx += sg * m[1]; sy += sg * m[2];
					jxo += sg * m[3]; jyo += sg * m[4];
				}
			area[0] = at;
			if (at > 0)
			{
				double xgt = sx / at, ygt = sy / at;
				inerzia[2] = jxo - at * ygt * ygt;
				inerzia[1] = jyo - at * xgt * xgt;
			}
		}

		/// <summary>
		/// Adds to m (area, static moments about y = 0 and x = 0, second moments about y = 0 and
		/// x = 0) the circular segment between the side p-q and its arc of radius |p[2]|, with
		/// the sign of the arc's bulge (right of the walk for p[2] &gt; 0) times verso.
		/// </summary>
		static void Segmento(double[] p, double[] q, double verso, double[] m)
		{
			double r = Math.Abs(p[2]), dx = q[0] - p[0], dy = q[1] - p[1], c = Math.Sqrt(dx * dx + dy * dy);
			if (c <= 0) return;
			double h = Math.Min(c / 2, r), al = Math.Asin(h / r), d = Math.Sqrt(r * r - h * h);
			// u: unit bisector from the arc's centre toward the bulge, v along the side.
			double s = p[2] > 0 ? 1 : -1, ux = s * dy / c, uy = -s * dx / c, vx = dx / c, vy = dy / c;
			double cx = 0.5 * (p[0] + q[0]) - d * ux, cy = 0.5 * (p[1] + q[1]) - d * uy;
			double a = r * r * (al - Math.Sin(al) * Math.Cos(al));
			double su = 2.0 / 3.0 * Math.Pow(r * Math.Sin(al), 3);
			double juu = Math.Pow(r, 4) / 8 * (2 * al + Math.Sin(2 * al)) - h * d * d * d / 2;
			double jvv = Math.Pow(r, 4) / 8 * (2 * al - Math.Sin(2 * al)) - h * h * h * d / 6;
			s *= verso;
			m[0] += s * a;
			m[1] += s * (cx * a + ux * su);
			m[2] += s * (cy * a + uy * su);
			m[3] += s * (cy * cy * a + 2 * cy * uy * su + uy * uy * juu + vy * vy * jvv);
			m[4] += s * (cx * cx * a + 2 * cx * ux * su + ux * ux * juu + vx * vx * jvv);
		}
	}
}
