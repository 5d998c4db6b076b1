using System;
using System.Collections.Generic;
using System.Globalization;

namespace MyUtils
{
	/// <summary>
	/// Cutting and decoding of the text lines of the data files. Numbers are read in the
	/// invariant culture (decimal point).
	/// </summary>
	public static class MyStringUtil
	{
		static readonly char[] spazi = { ' ', '\t' };

		/// <summary>Text after the first c; the whole text when c is missing.</summary>
		public static string ShiftTo(char c, string s)
		{
			int i = s.IndexOf(c);
			return i < 0 ? s : s.Substring(i + 1);
		}

		/// <summary>Text after the first occurrence of chiave; empty when it is missing.</summary>
		public static string ShiftAfter(string chiave, string s)
		{
			int i = s.IndexOf(chiave, StringComparison.Ordinal);
			return i < 0 ? "" : s.Substring(i + chiave.Length);
		}

		/// <summary>Text before the first c; the whole text when c is missing.</summary>
		public static string CloseLeft(char c, string s)
		{
			int i = s.IndexOf(c);
			return i < 0 ? s : s.Substring(0, i);
		}

		public static string CloseLeft(string chiave, string s)
		{
			int i = s.IndexOf(chiave, StringComparison.Ordinal);
			return i < 0 ? s : s.Substring(0, i);
		}

		/// <summary>Text before the last c; the whole text when c is missing.</summary>
		public static string CloseRight(char c, string s)
		{
			int i = s.LastIndexOf(c);
			return i < 0 ? s : s.Substring(0, i);
		}

		/// <summary>The text without any c.</summary>
		public static string Escludi(string s, char c)
		{
			return s.Replace(c.ToString(), "");
		}

		/// <summary>Equal texts, ignoring case and the spaces at both ends.</summary>
		public static bool SameString(string a, string b)
		{
			return string.Equals(a.Trim(), b.Trim(), StringComparison.OrdinalIgnoreCase);
		}

		/// <summary>The words of the line, split on blanks.</summary>
		public static string[] DecodeSubStrings(string s)
		{
			return s.Split(spazi, StringSplitOptions.RemoveEmptyEntries);
		}

		/// <summary>
		/// The words before the bracketed key of a line such as "30  2  24 [VuteD...]".
		/// </summary>
		public static string[] DecodeTRCSubStrings(string s)
		{
			return DecodeSubStrings(CloseLeft('[', s));
		}

		/// <summary>
		/// Reads the leading numbers of the line into vals (as many as vals holds) and gives back
		/// the text that follows them.
		/// </summary>
		static string LeggiNumeri(string s, double[] vals)
		{
			string resto = s.TrimStart(spazi);
			for (int i = 0; i < vals.Length; i++)
			{
				int fine = resto.IndexOfAny(spazi);
				string parola = fine < 0 ? resto : resto.Substring(0, fine);
				vals[i] = double.Parse(parola.TrimEnd(','), NumberStyles.Float, CultureInfo.InvariantCulture);
				resto = fine < 0 ? "" : resto.Substring(fine).TrimStart(spazi);
			}
			return resto.Trim();
		}

		public static string DecodeDoubles(string s, ref double a)
		{
			double[] v = new double[1];
			string resto = LeggiNumeri(s, v);
			a = v[0];
			return resto;
		}

		public static string DecodeDoubles(string s, ref double a, ref double b)
		{
			double[] v = new double[2];
			string resto = LeggiNumeri(s, v);
			a = v[0]; b = v[1];
			return resto;
		}

		public static string DecodeDoubles(string s, ref double a, ref double b, ref double c)
		{
			double[] v = new double[3];
			string resto = LeggiNumeri(s, v);
			a = v[0]; b = v[1]; c = v[2];
			return resto;
		}

		public static string DecodeDoubles(string s, ref double a, ref double b, ref double c, ref double d)
		{
			double[] v = new double[4];
			string resto = LeggiNumeri(s, v);
			a = v[0]; b = v[1]; c = v[2]; d = v[3];
			return resto;
		}

		/// <summary>
		/// The first whole number in the line, wherever it stands ("[ID_Elemento= 12]" gives 12);
		/// false when there is none.
		/// </summary>
		public static bool DecodeInts(string s, ref int a)
		{
			int i = 0;
			while (i < s.Length && !char.IsDigit(s[i])) i++;
			if (i == s.Length) return false;
			int ini = (i > 0 && s[i - 1] == '-') ? i - 1 : i;
			while (i < s.Length && char.IsDigit(s[i])) i++;
			a = int.Parse(s.Substring(ini, i - ini), CultureInfo.InvariantCulture);
			return true;
		}
	}
}
