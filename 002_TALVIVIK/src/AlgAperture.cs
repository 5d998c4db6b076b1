/*
 * Describes opening types and places openings in wall panels. TipoAperture holds one opening type:
 * a description plus a height and a thickness for the part below the opening and for the part
 * above it. Apertura refers to a type by index into a static library shared by every opening, set
 * by HookMyWorld, which must run before Tipo, DescriTipo, Recess, GeoRecess or Supmedia. Apertura
 * also stores the panel id and two distances along the panel's base edge. Supmedia and GeoRecess
 * turn those distances into 3D quadrilaterals on the panel's mid surface.
 */
using System;
using System.IO;

using MyUtils;

namespace TALVIVIK
{
	public class TipoAperture : ITipo
	{
		/// <summary>
		/// Tolerance for comparing heights and thicknesses in Uguale; Apertura also subtracts it
		/// from the wall thickness to decide whether a part is thinner than the wall.
		/// </summary>
		public static double toll = 0.01;
		
		public string descri;
		
		public double hinf;
		public double hsup;
		public double spesup;
		public double speinf;
		
		public TipoAperture( string des, double hi, double hs, double si, double ss )
		{
			descri = des;
			hinf = hi;  hsup = hs;  speinf = si;  spesup = ss;
			// A type with no lower part carries no lower height, so that height cannot affect
			// Uguale or the geometry.
			if ( speinf == 0.0 ) { hinf = 0.0; }
		}
		
		/// <summary>
		/// Descriptions must both be null, or both match by SameString. A part is compared only
		/// when either side has a nonzero thickness for it. For example, spesup 0.300 against 0.305
		/// differs by less than 0.01 and counts as equal.
		/// </summary>
		public bool Uguale( ITipo scheda2 )
		{
			if ( scheda2 is TipoAperture ) {
				TipoAperture aux = (TipoAperture)scheda2;
				if ( descri != null && aux.descri != null ) {
					if ( !MyStringUtil.SameString( descri, aux.descri ) ) { return false; }
				} else if ( descri != null || aux.descri != null ) {
					return false;
				}
				if ( spesup != 0.0 || aux.spesup != 0.0 ) {
					if ( Math.Abs( spesup - aux.spesup ) > toll ) { return false; }
					if ( Math.Abs( hsup - aux.hsup ) > toll ) { return false; }
				}
				if ( speinf != 0.0 || aux.speinf != 0.0 ) {
					if ( Math.Abs( speinf - aux.speinf ) > toll ) { return false; }
				    if ( Math.Abs( hinf - aux.hinf ) > toll ) { return false; }
                }
				return true;
			} else {
				return false;
			}
		}
		
		/// <summary>
		/// Reads a count line, parsed as Int16, then three lines per type: the description, four
		/// doubles in the order hinf hsup speinf spesup, and a line that is read and discarded.
		/// Parse errors throw; otherwise the method returns true.
		/// </summary>
		public static bool Leggi(string FileInp, ref int numtipi,
                                         ref TipoAperture[] tipapert)
		{	
			double hs = 0.0, hi = 0.0, ss = 0.0, si = 0.0;
			
			using ( StreamReader myReader = File.OpenText(FileInp) )
			{
					int datoI;
					string line;
					string des;

					line = myReader.ReadLine();
					datoI = Int16.Parse(line);  numtipi = datoI;
					tipapert = new TipoAperture[numtipi];
					for( int ind = 0; ind < numtipi; ind++ ) {
						des = myReader.ReadLine();
						line = myReader.ReadLine();
						MyStringUtil.DecodeDoubles(line, ref hi, ref hs, ref si, ref ss);
						tipapert[ind] = new TipoAperture( des, hi, hs, si, ss );
						line = myReader.ReadLine();
					}
			}
			return true;
		}
		
		/// <summary>
		/// Writes the description line and the four values with two decimals, in the order the
		/// constructor takes them.
		/// </summary>
		public void Scrivi(StreamWriter sr)
		{
			sr.WriteLine(descri);
			sr.WriteLine( hinf.ToString("F2") + "  " + hsup.ToString("F2") +
						  "   " + speinf.ToString("F2") + "  " + spesup.ToString("F2"));
		}
	}
	
	public class Apertura
	{
		static LibreriaTipi<TipoAperture> tipiapert;
		
		int idpia;
		/// <summary>
		/// Index into tipiapert.schedetipi.
		/// </summary>
		int ptipo;
		/// <summary>
		/// Start and end distances of the opening, measured along the panel's base edge from its
		/// first vertex.
		/// </summary>
		double[] ascisse;
		
		public Apertura ( int tipo, int ipia, double xin, double xfin )
		{
			ptipo = tipo;
			idpia = ipia;
			double[] aux = {xin, xfin};
			ascisse = aux;
		}
		
		public static void HookMyWorld(LibreriaTipi<TipoAperture> tipi)
		{
			tipiapert =  tipi;
		}
		
		public TipoAperture Tipo()
		{
			return tipiapert.schedetipi[ptipo];
		}
		
		/// <summary>
		/// True when the part below or above the opening is thinner than the wall, so a recess
		/// is cut into the wall there.
		/// </summary>
		public bool Recess(double spessore)
		{
			TipoAperture tip = Tipo();
			// For example, with a 0.30 wall, spesup 0.25 is below 0.29 and makes a recess, while
			// 0.295 does not. Thicknesses of 0.001 or less mean the part is absent.
			return (tip.speinf > 0.001 && tip.speinf < spessore - TipoAperture.toll)
				|| (tip.spesup > 0.001 && tip.spesup < spessore - TipoAperture.toll);
		}

		/// <summary>
		/// The recesses of the opening in the wall of thickness spessore with mid surface supipia:
		/// per piece its four corners on the recess's mid plane and its thickness. The recess is
		/// cut from the face on the side of versecc.
		/// </summary>
		public void GeoRecess(double spessore, double[][] supipia, double[] versecc, ref double[][][] punti, ref double[] spess)
		{
			TipoAperture tip = Tipo();
			// isop runs along the base edge from vertex 0 to vertex 1. veaux starts at the last
			// vertex and points toward the second to last, so the top edge is measured from the
			// last vertex.
			double[] isop = MyGeomUtil.Versore(supipia[0], supipia[1]);
			int nv = supipia.Length;
			double[] veaux = MyGeomUtil.Versore(supipia[nv-1], supipia[nv-2]);
			System.Collections.ArrayList pezzi = new System.Collections.ArrayList();
			System.Collections.ArrayList spessori = new System.Collections.ArrayList();
			for (int parte = 0; parte < 2; parte++)
			{
				// Part 0 is the lower part and part 1 the upper part; each uses the same
				// thresholds as Recess.
				double spep = parte == 0 ? tip.speinf : tip.spesup;
				if (spep <= 0.001 || spep >= spessore - TipoAperture.toll) continue;
				double[][] pz = MyUtil.IniMat(4, 3);
				for (int id = 0; id < 3; id++)
				{
					// b0 and b1 lie on the base edge at the two distances; t0 and t1 lie on the
					// top edge.
					double b0 = supipia[0][id] + ascisse[0]*isop[id], b1 = supipia[0][id] + ascisse[1]*isop[id];
					double t0 = supipia[nv-1][id] + ascisse[0]*veaux[id], t1 = supipia[nv-1][id] + ascisse[1]*veaux[id];
					pz[0][id] = b0; pz[1][id] = b1;
					pz[3][id] = parte == 0 ? b0 : t0; pz[2][id] = parte == 0 ? b1 : t1;
				}
				// The lower piece runs from the base edge up to hinf. The upper piece runs from
				// hsup up to the top edge. Heights are added to z only.
				if (parte == 0) { pz[3][2] += tip.hinf; pz[2][2] += tip.hinf; }
				else { pz[0][2] += tip.hsup; pz[1][2] += tip.hsup; }
				for (int k = 0; k < 4; k++)
					for (int id = 0; id < 3; id++) pz[k][id] += 0.5 * spep * versecc[id];
				pezzi.Add(pz);
				spessori.Add(spessore - spep);
			}
			// Both arrays are empty when neither part qualifies.
			punti = (double[][][])pezzi.ToArray(typeof(double[][]));
			spess = (double[])spessori.ToArray(typeof(double));
		}

		public int Nomepia()
		{ return idpia; }
		
		public string DescriTipo()
		{
			return tipiapert.schedetipi[ptipo].descri;
		}
		
		/// <summary>
		/// Returns null when either distance falls outside 0 to the base edge length. Corners 0 and
		/// 1 sit on the base edge, raised by hinf if a lower part exists. Corners 3 and 2 sit at
		/// hsup if an upper part exists, otherwise on the top edge.
		/// </summary>
		public double[][] Supmedia( double[][] supipia )
		{
			double xx = MyGeomUtil.Distanza( supipia[0], supipia[1] );
			if ( ascisse[0] < 0 || xx < ascisse[0] ||
				 ascisse[1] < 0 || xx < ascisse[1]) { return null; }
			double[][] supmed = MyUtil.IniMat(4,3);
			double[] isop = MyGeomUtil.Versore( supipia[0], supipia[1]);
			TipoAperture tip = Tipo();
			for ( int id = 0; id < 3; id++ ) {
				supmed[0][id] = supipia[0][id] + ascisse[0]*isop[id];
				supmed[1][id] = supipia[0][id] + ascisse[1]*isop[id];
			}
			if ( tip.speinf > 0.001 ) {
				supmed[0][2] += tip.hinf;  supmed[1][2] += tip.hinf;
			}
			if ( tip.spesup > 0.001 ) {
				for ( int id = 0; id < 3; id++ ) {
					supmed[3][id] = supipia[0][id] + ascisse[0]*isop[id];
					supmed[2][id] = supipia[0][id] + ascisse[1]*isop[id];
				}
				supmed[3][2] += tip.hsup;  supmed[2][2] += tip.hsup;
			} else {
				int nv = supipia.Length;
				double[] veaux = MyGeomUtil.Versore( supipia[nv-1], supipia[nv-2]);
				for ( int id = 0; id < 3; id++ ) {
					supmed[3][id] = supipia[nv-1][id] + ascisse[0]*veaux[id];
					supmed[2][id] = supipia[nv-1][id] + ascisse[1]*veaux[id];
				}
			}
			return supmed;
		}
	}
}
