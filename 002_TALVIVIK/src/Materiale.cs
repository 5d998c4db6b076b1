/*
 * Materiale holds one material record: two text fields plus five constants passed in as Young's
 * modulus, Poisson's ratio, shear modulus, thermal expansion and specific weight. Uguale compares
 * two records, Leggi fills a caller-supplied array from a text file, and Scrivi writes one record
 * to an open writer.
 */
using System;
using MyUtils;

namespace TALVIVIK {
	public class Materiale : ITipo {
		/// <summary>
		/// Static, so one value is shared by every comparison in Uguale.
		/// </summary>
		public static double toll = 0.01;
		public string descri;
		public string commento;
		private double E, nu, G, alfa, gamma;
		public Materiale (string s1, string s2, double young, double poisson, double modtaglio, double dilterm, double pesospe) {
			descri = s1; commento = s2; E = young; nu = poisson; G = modtaglio; alfa = dilterm; gamma = pesospe;
			}
		public bool Uguale (ITipo scheda2) {
			if (scheda2 is Materiale) {
				Materiale trave = (Materiale) scheda2;
				// Both texts null counts as equal, while only one null counts as different.
				if (commento != null && trave.commento != null) {
					string comment1 = commento.ToLower(); string comment2 = trave.commento.ToLower();
					if (!comment1.Equals(comment2)) return false;
					} 
				else if (commento != null || trave.commento != null) return false;
				if (descri != null && trave.descri != null) {
					string descr1 = descri.ToLower(); string descr2 = trave.descri.ToLower();
					if (!descr1.Equals(descr2)) return false;
					} 
				else if (descri != null || trave.descri != null) return false;

				// The tolerance is absolute: with toll 0.01, E values of 210000 and 210000.005
				// match, but 210000 and 210000.02 do not.
				if (Math.Abs(E - trave.E) > toll) return false;
				if (Math.Abs(nu - trave.nu) > toll) return false;
				if (Math.Abs(G - trave.G) > toll) return false;
				if (Math.Abs(alfa - trave.alfa) > toll) return false;
				if (Math.Abs(gamma - trave.gamma) > toll) return false;
				return true;
				} else return false;
			}
		/// <summary>
		/// The array must already hold at least nschede slots, and a count above 32767 makes
		/// Int16.Parse throw.
		/// </summary>
		public static bool Leggi (string FileInp, ref int nschede, ref Materiale[] scheda) {
			string os = null, odescri = null, ocommento = null; // output string prima
			double E=0, nu=0, G=0, alfa=0, gamma=0;
			System.IO.StreamReader sr = System.IO.File.OpenText(FileInp);
			try {
				os = sr.ReadLine(); nschede = (int) Int16.Parse(os);
				for (int i=0; i<nschede; i++) {
					// The first line of each block is read and discarded.
					os = sr.ReadLine(); os = sr.ReadLine(); 
					ocommento = MyStringUtil.DecodeDoubles(os, ref E, ref nu, ref G); 
					os = sr.ReadLine(); 
					odescri = MyStringUtil.DecodeDoubles(os, ref alfa, ref gamma); 
					scheda[i] = new Materiale(odescri, ocommento, E, nu, G, alfa, gamma);
					}
				} finally { sr.Close ();}
			return true;
			}
		public void Scrivi (System.IO.StreamWriter sr) {
			sr.WriteLine(1);
			// A null, empty or single-NUL comment is written as "(null)".
			if (commento == null) sr.WriteLine(E.ToString("F0") + "  " + nu + "   " + G.ToString("F0") + "   (null)");
			else if (commento.Length == 0 || (commento.Length == 1 && commento[0] == 0)) sr.WriteLine(E.ToString("F0") + "  " + nu + "   " + G.ToString("F0") + "   (null)");
			else sr.WriteLine(E.ToString("F0") + "   " + nu +  "   " + G.ToString("F0") + "   " + commento);
			sr.WriteLine(alfa + "   " + gamma + "   " + descri);
			}
		}
	}
