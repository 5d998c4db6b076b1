using System;
using System.Collections;
using System.Drawing;

namespace MyUtils
{
	/// <summary>
	/// Position of a point against a segment: fuori off the segment, esterno on one of its two
	/// ends, interno strictly between the ends (intersegmento and insegmento name the same case).
	/// </summary>
	public enum punto_segmento { fuori, esterno, interno, intersegmento = interno, insegmento = interno }

	/// <summary>
	/// Position of a point against a closed polygon.
	/// </summary>
	public enum punto_poligono { fuori, dentro, confine }

	/// <summary>
	/// Outcome of an intersection test: fuori no common point, si one common point.
	/// </summary>
	public enum inters { fuori, si }

	/// <summary>
	/// Arrays, sorted lists and colours.
	/// </summary>
	public static class MyUtil
	{
		public static double[] IniVett(int n, double val)
		{
			double[] v = new double[n];
			for (int i = 0; i < n; i++) v[i] = val;
			return v;
		}

		public static int[] IniVettInt(int n, int val)
		{
			int[] v = new int[n];
			for (int i = 0; i < n; i++) v[i] = val;
			return v;
		}

		public static bool[] IniVett(int n, bool val)
		{
			bool[] v = new bool[n];
			for (int i = 0; i < n; i++) v[i] = val;
			return v;
		}

		public static double[][] IniMat(int nr, int nc)
		{
			return IniMat(nr, nc, 0.0);
		}

		public static double[][] IniMat(int nr, int nc, double val)
		{
			double[][] m = new double[nr][];
			for (int i = 0; i < nr; i++) m[i] = IniVett(nc, val);
			return m;
		}

		public static double[][] CreateCopyMat(double[][] m)
		{
			double[][] c = new double[m.Length][];
			for (int i = 0; i < m.Length; i++) c[i] = (double[])m[i].Clone();
			return c;
		}

		/// <summary>
		/// [axis][0 = min, 1 = max] of a list of points.
		/// </summary>
		public static double[][] Estremi(double[][] punti)
		{
			int nd = punti[0].Length;
			double[][] est = new double[nd][];
			for (int k = 0; k < nd; k++) est[k] = new double[] { punti[0][k], punti[0][k] };
			Estremi(punti, ref est);
			return est;
		}

		/// <summary>
		/// Widens est ([axis][min, max]) to hold the points.
		/// </summary>
		public static void Estremi(double[][] punti, ref double[][] est)
		{
			foreach (double[] p in punti)
				for (int k = 0; k < est.Length && k < p.Length; k++)
				{
					if (p[k] < est[k][0]) est[k][0] = p[k];
					if (p[k] > est[k][1]) est[k][1] = p[k];
				}
		}

		/// <summary>
		/// Appends the point (x, y) to lista, growing it as needed; num counts the points.
		/// </summary>
		public static void InsNonOrd(ref int num, ref double[][] lista, double x, double y)
		{
			if (num >= lista.Length) Array.Resize(ref lista, 2 * lista.Length + 1);
			lista[num] = new double[] { x, y };
			num++;
		}

		/// <summary>
		/// Inserts val into the ascending list of doubles unless a value within toll is already
		/// there.
		/// </summary>
		public static void InsertDoubleVal(double val, ArrayList lista, double toll)
		{
			int i = 0;
			while (i < lista.Count && (double)lista[i] < val - toll) i++;
			if (i < lista.Count && Math.Abs((double)lista[i] - val) <= toll) return;
			lista.Insert(i, val);
		}

		public static bool ValExist(double val, ArrayList lista, double toll)
		{
			foreach (double d in lista)
				if (Math.Abs(d - val) <= toll) return true;
			return false;
		}

		/// <summary>
		/// Linear interpolation: the value at x of the line through (x1, y1) and (x2, y2).
		/// </summary>
		public static double Interp(double y1, double y2, double x1, double x2, double x)
		{
			if (Math.Abs(x2 - x1) < 1.0e-12) return y1;
			return y1 + (y2 - y1) * (x - x1) / (x2 - x1);
		}

		/// <summary>
		/// First index from iniziale on whose flag equals val; false when there is none.
		/// </summary>
		public static bool FindFirstValue(bool val, bool[] flags, ref int iniziale)
		{
			for (int i = Math.Max(iniziale, 0); i < flags.Length; i++)
				if (flags[i] == val) { iniziale = i; return true; }
			return false;
		}

		/// <summary>
		/// Colour written as six hex digits "rrggbb".
		/// </summary>
		public static Color GetColorFromOldString(string s)
		{
			s = s.Trim();
			int r = Convert.ToInt32(s.Substring(0, 2), 16);
			int g = Convert.ToInt32(s.Substring(2, 2), 16);
			int b = Convert.ToInt32(s.Substring(4, 2), 16);
			return Color.FromArgb(r, g, b);
		}
	}

	public static class MyTimeUtil
	{
		/// <summary>
		/// Whole seconds from 1970-01-01 00:00 UTC.
		/// </summary>
		public static long ElapsedFrom1970(DateTime t)
		{
			return (long)(t.ToUniversalTime() - new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds;
		}
	}
}
