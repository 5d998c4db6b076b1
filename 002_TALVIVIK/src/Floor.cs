/*
 * Represents a floor polygon whose vertices are indices into a global coordinate table, with a
 * span direction that is normalised on construction. SetContoCoords must fill the vertex indices
 * before any other instance method runs. Horizontal checks flatness, and Coords and Coords2D give
 * the vertices in 3D or in plane coordinates. MatTrasfTo2D builds a plane frame whose first axis
 * is the span direction. CaricAsta uses that frame to decide whether a beam lies in the floor,
 * crosses the span and falls inside the polygon.
 */
using System;

using MyUtils;

namespace TALVIVIK
{
	public class Floor
	{
		
		static double[][] coordsglo;
		int[] pcoords;
		public int ID;
		/// <summary>
		/// Unit span direction.
		/// </summary>
		double[] dirtravet;
		
		public string descri;
		
		public Floor(int nome, string des, double[] dir)
		{
			ID = nome;
			descri = des;
			dirtravet = new double[3];
			for (int a = 0; a < 3; a++) {
				dirtravet[a] = dir[a];
			}
			MyGeomUtil.Normalizza(ref dirtravet);
		}
		
		public static void HookMyWorld(double[][] macoor )
		{
			coordsglo = macoor;
		}
		
		/// <summary>
		/// Copies pco[ini] through pco[fin] inclusive; for example, ini 4 and fin 7 give four
		/// vertices. When fin is less than ini it returns false and leaves pcoords unchanged.
		/// </summary>
		public bool SetContoCoords(int ini, int fin, int[] pco )
		{
			int nv, a;
			
			nv = fin - ini + 1;
			if ( nv <= 0 ) { return false; }
			pcoords = new int[nv];
			for ( a = 0; a < nv; a++ ) { pcoords[a] = pco[ini+a]; }
			return true;
		}
		
        /// <summary>
        /// zm is the mean vertex z. The result is false if any vertex is farther than toll from it.
        /// Example: z values 3.00, 3.02 and 2.98 give a mean of 3.00 and fail with toll 0.01.
        /// </summary>
        public bool Horizontal( double toll, ref double zm)
        {
			double[][] coordspia;
			
			zm = 0; 
			int n = pcoords.Length;
			coordspia = Coords( coordsglo );
			for ( int ind = 0; ind < n; ind++ ) {
            	zm += coordspia[ind][2];
			}
			zm /= n;
			for ( int ind = 0; ind < n; ind++ ) {
				if ( Math.Abs( coordspia[ind][2] - zm ) > toll ) {
					return false;
				}
			}
			return true;
        }
		
		public bool IsMine(int icor)
		{
			for ( int ind = 0; ind < pcoords.Length; ind++ ) {
				if ( icor == pcoords[ind] ) { return true; }
			}
			return false;
		}
		
		/// <summary>
		/// The parameter hides the static table, so the caller chooses which coordinates are read.
		/// </summary>
		public double[][] Coords(double[][] coordsglo)
		{
			int nver, i, nc;
			double[][] result;
			
			nver = pcoords.Length;
			result = new double[nver][];
			for ( i = 0; i < nver; i++) {
				result[i] = new double[3];
				nc = pcoords[i];
				for ( int j = 0; j < 3; j++ ) {
					result[i][j] = coordsglo[nc][j];
				}
			}
			return result;
		}
		
		/// <summary>
		/// Each vertex is mapped by ToRifPia into the frame mattrasf with origin ori.
		/// </summary>
		public double[][] Coords2D(double[][] coordsglo, double[] ori, double[][] mattrasf )
		{
			int nver, i, nc;
			double[][] result;
			
			nver = pcoords.Length;
			result = new double[nver][];
			for ( i = 0; i < nver; i++ ) {
				result[i] = new double[2];
				nc = pcoords[i];
				MyGeomUtil.ToRifPia( mattrasf, ori, coordsglo[nc][0], coordsglo[nc][1], coordsglo[nc][2],
                                            ref result[i][0], ref result[i][1] );
			}
			return result;
		}
		
		public void Piano3pt(double[][] coordsglo, ref double[][] punpiano)
		{
			double[][] coordspia;
			
			coordspia = Coords(coordsglo);
			MyGeomUtil.Punpiano(coordspia, ref punpiano, 0.05 );
			return;
		}
		
		/// <summary>
		/// Row 0 is the span direction. Row 2 is the unit cross product of the span with one of the
		/// three triangle edges, flipped so its z is not negative. Row 1 is the cross product of
		/// row 2 and row 0.
		/// </summary>
		public double[][] MatTrasfTo2D(double[][] piapnt)
		{
			double[] vecbas = new double[3];
			double[] prodvet = new double[3];
			double norm;
			double normmax = -1.0E+20;
			double[][] res = new double[3][];
			for ( int a = 0; a < 3; a++ ) { res[a] = new double[3]; }
			
			for ( int i = 0; i < 3; i++ ) { res[0][i] = dirtravet[i]; }
			for ( int i = 0; i < 3; i++ ) {
				for ( int j = 0; j < 3; j++ ) {
					vecbas[j] = piapnt[(i+1)%3][j] - piapnt[i][j];
				}
				prodvet[0] = dirtravet[1]*vecbas[2] - dirtravet[2]*vecbas[1];
				prodvet[1] =-dirtravet[0]*vecbas[2] + dirtravet[2]*vecbas[0];
				prodvet[2] = dirtravet[0]*vecbas[1] - dirtravet[1]*vecbas[0];
				norm = 0;
				for ( int j = 0; j < 3; j++ ) { norm += prodvet[j]*prodvet[j]; }
				norm = Math.Sqrt( norm );
				// The edge with the largest cross product wins, which avoids an edge nearly
				// parallel to the span.
				if ( norm > normmax ) {
					normmax = norm;
					for ( int j = 0; j < 3; j++ ) { prodvet[j] /= norm; }
					if ( prodvet[2] < 0 ) {
						for ( int j = 0; j < 3; j++ ) { res[2][j] = -prodvet[j]; }
					} else {
						for ( int j = 0; j < 3; j++ ) { res[2][j] =  prodvet[j]; }
					}
				}
			}
			res[1][0] = res[2][1]*res[0][2] - res[2][2]*res[0][1];
			res[1][1] =-res[2][0]*res[0][2] + res[2][2]*res[0][0];
			res[1][2] = res[2][0]*res[0][1] - res[2][1]*res[0][0];
			
			return res;
		}

		
		public bool CaricAsta ( Aste asta, double[][] coordsglo)
        {
			double[][] coorpia;
			double[][] punpiano;
			double[][] matricetrasf;
			double[][] coordspresunt;
			double[][] cod2d;
			double[][] cot2d;
			int cp, ci, nvert;
			
			coorpia = Coords( coordsglo );
			punpiano = new double[3][];
			cod2d = new double[2][];
			cot2d = new double[2][];
			
			for ( ci = 0; ci < 3; ci++ ) {
				punpiano[ci] = new double[3];
			}
			for ( ci = 0; ci < 2; ci++ ) {
				cod2d[ci] = new double[3];
			}
			// The plane comes from the floor vertices with tolerance 0.05; failure rejects the
			// beam.
			if ( !MyGeomUtil.Punpiano(coorpia, ref punpiano, 0.05)) {
				return false;
			}
			for ( ci = 0; ci < 2; ci++ ) {
				cod2d[ci] = asta.Cornodo(ci);
				// Each beam end must lie within 1.0 of the plane.
				if ( MyGeomUtil.DistanzaPuntoPiano(cod2d[ci], punpiano) > 1.0 ) {
					return false;
				}
			}
			double[] vers = new double[3];
			MyGeomUtil.Versore( cod2d[0], cod2d[1], ref vers );
			// seni is the cosine between the beam and the span direction.
			double seni = MyGeomUtil.ProdScal( vers, dirtravet );
			// A beam along dirtravet is rejected, whichever way its end nodes are ordered.
			if ( Math.Abs(Math.Abs(seni) - 1.0) < 0.01 ) { return false; }
			matricetrasf = MatTrasfTo2D(punpiano);
			for ( ci = 0; ci < 2; ci++ ) {
				cot2d[ci] = MyGeomUtil.ToRifPia( matricetrasf, punpiano[0], cod2d[ci]);
			}
			coordspresunt = new double[3][];
			for( ci = 0; ci < 3; ci++ ) {
				coordspresunt[ci] = new double[2];
			}
			// Three samples are taken at 5%, 50% and 95% along the beam in plane coordinates.
			for ( ci = 0; ci < 2; ci++ ) {
				coordspresunt[0][ci] = 0.95*cot2d[1][ci] + 0.05*cot2d[0][ci];
				coordspresunt[1][ci] = 0.50*cot2d[1][ci] + 0.50*cot2d[0][ci];
				coordspresunt[2][ci] = 0.05*cot2d[1][ci] + 0.95*cot2d[0][ci];
			}
			double[][] codpres2d = Coords2D( coordsglo, punpiano[0], matricetrasf );
			nvert = 0;  cp = 0;
			int nver = pcoords.Length;
			double xx = 0.0, yy = 0.0;
			double[][] x1, x2;
			x1 = new double[10][]; x2 = new double[10][];
            // Each sample runs a horizontal ray test: edge crossings at the sample's y are counted
            // to its right in cp and to its left in nvert. A crossing within 1e-5 of the sample
            // marks the sample as on the boundary.
            for ( ci = 0; ci < 3; ci++ ) {
				cp = 0;  nvert = 0;
				for ( int ic = 0; ic < nver; ic++ ) {
					if ( MyGeomUtil.IntersYliv( coordspresunt[ci][1],
								  codpres2d[ic][0], codpres2d[ic][1],
								  codpres2d[(ic+1)%nver][0], 
								  codpres2d[(ic+1)%nver][1], ref xx, ref yy ) ) {
						if ( xx - coordspresunt[ci][0] > 0.00001) {
							MyUtil.InsNonOrd( ref cp, ref x1, xx, yy );
						} else if ( coordspresunt[ci][0] - xx > 0.00001) {
							MyUtil.InsNonOrd( ref nvert, ref x2, xx, yy );
						} else {
							cp = 1;  nvert = 1;
							break;
						}
					}
				}
				// A sample fails only when both counts are even. For example, a sample at the
				// centre of a square has one crossing on each side, giving 1 and 1, so it passes.
				if ( cp%2 != 1 && nvert%2 != 1 ) {
					return false;
				}
			}
			return true;
		}
	}
}
