/*
 * Models a masonry band as a four-corner panel whose corners are indices into global coordinates.
 * The coordinates, beams and openings are static and shared, and HookMyWorld must set them first.
 * Contorno gives the corners in 3D. Supmedia and Conto2D drop a corner when one side pair of
 * corners coincides within tollmia, which yields a triangle. Matpiano gives a vertical-plane frame
 * that Conto2D and MiaAsta use to test whether a beam lies in the band. Aperture filters the
 * shared openings by band id.
 */
using System;

using System.Collections;

using MyUtils;

namespace TALVIVIK
{
	public enum tipzglo { vett, centro };
	public enum leggetaglio { sezparz, seznonparz, bothver }
	public enum tipelbid { Slab, Wall, piastra };

	public class Interpiani
	{
		static double[][] coordsglo;
		static Aste[] aste;
		static Apertura[] aperture;
		
        int idpiapa;
        int pcordolo;
        int presistenza;
        leggetaglio vertaglio;
        bool fascebiella;
        double spessore;
        double eccentricita;
        int materiale;
        int[] pcords;
        
        /// <summary>
        /// Distance tolerance, in coordinate units, for coincident corners and for on-plane and
        /// on-edge tests.
        /// </summary>
        public static double tollmia = 0.9;
		
		public Interpiani(int id, int pcord, int pmat, int pres,
                 double spess, double ecc, int[] cord, bool bielle, int taglio)
		{
            int ic;
            
            idpiapa = id;
            pcordolo = pcord;
			// Stored zero-based from a one-based input.
			materiale = pmat - 1;
			presistenza = pres;
			spessore = spess;
			eccentricita = ecc;
			pcords = new int[4];
            for( ic = 0; ic < 4; ic++ ) {
                pcords[ic] = cord[ic];
            }
			fascebiella = bielle;
			// Values other than 0, 1 and 2 leave vertaglio at its default, the first member,
			// sezparz.
			switch(taglio) {
				default: break;
				case 0:  vertaglio=leggetaglio.seznonparz;  break;
				case 1:  vertaglio=leggetaglio.sezparz;     break;
				case 2:  vertaglio=leggetaglio.bothver;     break;
			}
		}
		
        public static void HookMyWorld(double[][] macoor, Apertura[] apemuro,
                                        Aste[] dolast )
		{
			coordsglo = macoor;
			aste = dolast;
			aperture = apemuro;
		}
		
		public int Nome()
		{ return idpiapa; }
		
		public string Nomintpia()
		{ return "I" + idpiapa.ToString(); }
		
		public double Spessore()
		{ return spessore; }
		
		public int Mat()
		{ return materiale; }
		
		public double Ecc()
		{ return eccentricita; }
		
		/// <summary>
		/// Corners follow the order of pcords.
		/// </summary>
		public double[][] Contorno()
		{
			int cp;
			double[][] conti = new double[4][];
			for ( int ic = 0; ic < 4; ic++ ) {
				conti[ic] = new double[3];
				for ( int id = 0; id < 3; id++ ) {
					cp = pcords[ic];
					conti[ic][id] = coordsglo[cp][id];
				}
			}
			return conti;
		}
		
		/// <summary>
		/// Copies corners 0 and 1, then corner 2 and corner 3 unless that side collapsed. Example:
		/// corners 1 and 2 lie within 0.9, which gives c0, c1, c3. When |eccentricita| exceeds 0.1,
		/// every point shifts by eccentricita along Versecc.
		/// </summary>
		public double[][] Supmedia()
		{
			double[][] contipia, supmed;
			double xx;
			int numdati;
			
			contipia = Contorno();
			numdati = 4;
			if ( MyGeomUtil.Distanza(contipia[0], contipia[3]) < tollmia ||
				 MyGeomUtil.Distanza(contipia[1], contipia[2]) < tollmia ) {
                numdati = 3;
			}
			supmed = new double[numdati][];
			for ( int ic = 0; ic < 2; ic++ ) {
				supmed[ic] = new double[3];
				for ( int id = 0; id < 3; id++ ) {
					supmed[ic][id] = contipia[ic][id];
				}
			}
			int ip = 2;
			if ( MyGeomUtil.Distanza(contipia[1], contipia[2]) >= tollmia ) {
				supmed[ip] = new double[3];
				for( int id = 0; id < 3; id++ ) {
					supmed[ip][id] = contipia[2][id];
				}
				ip++;
			}
			if ( MyGeomUtil.Distanza(contipia[0], contipia[3]) >= tollmia ) {
				supmed[ip] = new double[3];
				for( int id = 0; id < 3; id++ ) {
					supmed[ip][id] = contipia[3][id];
				}
			}
			if ( Math.Abs( eccentricita ) > 0.1 ) {
				double[] vers = Versecc();
				for ( int ic = 0; ic < numdati; ic++ ) {
					for ( int id = 0; id < 3; id++ ) {
						xx = eccentricita*vers[id];
						supmed[ic][id] += xx;
					}
				}
			}
			return supmed;
		}
		
		/// <summary>
		/// Uses only the horizontal part of the base edge, combined by ProdVett with vertical and
		/// normalised.
		/// </summary>
		public double[] Versecc()
		{
			double[][] contipia = Contorno();
			double[] veccont;
			double[] vecnor, vecv;
			
			veccont = new double[3];
			vecnor = new double[3]{0,0,1};
			vecv = new double[3];
			for ( int i = 0; i < 2; i++ ) {
				veccont[i] = contipia[1][i] - contipia[0][i];
			}
			veccont[2] = 0;
			MyGeomUtil.ProdVett( veccont, vecnor, ref vecv );
			MyGeomUtil.Normalizza( ref vecv );
			return vecv;
		}
		
		/// <summary>
		/// Three points define the plane: c0, c1 and c2. c3 replaces c2 when side c0–c3 is at least
		/// as long as side c1–c2, so a collapsed side is avoided.
		/// </summary>
		public double[][] Punpiano()
		{
			double[][] punpiano;
			double[][] x;
			
			punpiano = MyUtil.IniMat(3,3);
			x = Contorno();
			for ( int i = 0; i < 3; i++ ) {
				for ( int j = 0; j < 3; j++ ) {
					punpiano[i][j] = x[i][j];
				}
			}
			if ( MyGeomUtil.Distanza(x[0], x[3]) >= MyGeomUtil.Distanza(x[1],x[2]) ) {
				for ( int i = 0; i < 3; i++ ) {
					punpiano[2][i] = x[3][i];
				}
			}
			return punpiano;
		}
		
		/// <summary>
		/// The rows are the unit horizontal base direction, vertical up, and their normalised
		/// ProdVett.
		/// </summary>
		public double[][] Matpiano()
		{
			double[][] conti;
			double[][] pos;
			
			conti = Contorno();
			pos = MyUtil.IniMat(3,3);
			for ( int i = 0; i < 2; i++ ) {
				pos[0][i] = conti[1][i] - conti[0][i];
			}
			pos[0][2] = 0;
			MyGeomUtil.Normalizza( ref pos[0] );
			for ( int i = 0; i < 2; i++ ) { pos[1][i] = 0; }
			pos[1][2] = 1;
			MyGeomUtil.ProdVett( pos[0], pos[1], ref pos[2] );
			MyGeomUtil.Normalizza( ref pos[2] );
			return pos;
		}
		
		public double[][] Conto2D()
		{
			double[][] conti;
			double[][] matpiano;
			
			conti = Contorno();
			matpiano = Matpiano();
			return Conto2D( conti, matpiano );
		}
		
		/// <summary>
		/// Applies the same collapse rule as Supmedia with origin at corner 0, but does not shift
		/// for eccentricity.
		/// </summary>
		public double[][] Conto2D( double[][] contipia, double[][] matpiano )
		{
			double[][] conti2d;
			int ic, numdati;
			
			numdati = 4;
			if ( MyGeomUtil.Distanza(contipia[0], contipia[3]) < tollmia ||
				 MyGeomUtil.Distanza(contipia[1], contipia[2]) < tollmia ) {
                numdati = 3;
			}
			conti2d = new double[numdati][];
			for ( ic = 0; ic < 2; ic++ ) {
                conti2d[ic] = MyGeomUtil.ToRifPia( matpiano, contipia[0],
                                                            contipia[ic] );
			}
			ic = 2;
			if ( MyGeomUtil.Distanza(contipia[1], contipia[2]) >= tollmia ) {
                conti2d[ic] = MyGeomUtil.ToRifPia( matpiano, contipia[0],
                                                            contipia[2]);
				ic++;
			}
			if ( MyGeomUtil.Distanza(contipia[0], contipia[3]) >= tollmia ) {
				conti2d[ic] = MyGeomUtil.ToRifPia( matpiano, contipia[0],
                                                            contipia[3]);
			}
			return conti2d;				
		}
		
		/// <summary>
		/// Both beam ends must lie within tollmia of the plane. The beam is rejected when, for any
		/// edge that is not collapsed, both ends are classed esterno or interno by PuntoInSegmento.
		/// Otherwise both ends must fall dentro or on the confine of the 2D outline.
		/// </summary>
		public bool MiaAsta(Aste asta)
		{
			double[] pini, pfin;
			double[][] pioce, pnpia;
			double[][] contie2, orip;
			punto_segmento ins;
			punto_segmento ifs;
			punto_poligono[] iso;
			int ii;
			
			pini = asta.Corini();
			pfin = asta.Corfin();
			pioce = Contorno();
			pnpia = Punpiano();
			if ( MyGeomUtil.DistanzaPuntoPiano(pini, pnpia) < tollmia &&
				 MyGeomUtil.DistanzaPuntoPiano(pfin, pnpia) < tollmia ) {
				for ( int ic = 0; ic < 4; ic++ ) {
					if ( MyGeomUtil.Distanza( pioce[ic], pioce[(ic+1)%4]) < tollmia )
						continue;
					ins = MyGeomUtil.PuntoInSegmento(pioce[ic], pioce[(ic+1)%4],
                                                                  pini, tollmia);
					ifs = MyGeomUtil.PuntoInSegmento(pioce[ic], pioce[(ic+1)%4],
                                                                  pfin, tollmia);
					if ( ins == punto_segmento.esterno || ins == punto_segmento.interno ) {
						if ( ifs == punto_segmento.esterno || ifs == punto_segmento.interno ) {
							return false;
						}
					}
				}
				orip = Matpiano();
				contie2 = Conto2D( pioce, orip );
				double[][] puk = new double[2][];
				puk[0] = MyGeomUtil.ToRifPia( orip, pioce[0], pini );
				puk[1] = MyGeomUtil.ToRifPia( orip, pioce[0], pfin );
				iso = new punto_poligono[2];
				for ( ii = 0; ii < 2; ii++ ) { 
					iso[ii] = MyGeomUtil.PuntoPolig(puk[ii], contie2 );
				}
				if ( iso[0] == punto_poligono.dentro || iso[0] == punto_poligono.confine ) {
					if ( iso[1] == punto_poligono.confine || iso[1] == punto_poligono.dentro ) {
						return true;
					}
				}
			}
			return false;
		}
		
		/// <summary>
		/// Index of the first band that holds the beam, -1 when none does.
		/// </summary>
		public static int InterpianoParent(Aste asta, Interpiani[] bande)
		{
			for (int i = 0; i < bande.Length; i++)
				if (bande[i].MiaAsta(asta)) return i;
			return -1;
		}

		/// <summary>
		/// Returns the openings whose panel id equals this band's id, in array order.
		/// </summary>
		public ArrayList Aperture()
		{
			ArrayList retur = new ArrayList();
			for ( int ii = 0; ii < aperture.Length; ii++ ) {
				if ( aperture[ii].Nomepia() == idpiapa ) {
					retur.Add( aperture[ii] );
				}
			}
			return retur;
		}
		
		/// <summary>
		/// Returns the first shared beam that passes MiaAsta, or null when none does.
		/// </summary>
		public Aste GetFirstBeam()
		{
			for ( int ii = 0; ii < aste.Length; ii++ )
			{
				if ( MiaAsta( aste[ii] ) ) {
					return aste[ii];
				}
			}
			return null;
		}
		
		/// <summary>
		/// Performs the same search as InterpianoParent.
		/// </summary>
		public static int AstaDiInterpiano(Aste asta, Interpiani[] intpia)
		{
			for ( int ii = 0; ii < intpia.Length; ii++ ) {
				if ( intpia[ii].MiaAsta(asta) ) {
					return ii;
				}
			}
			return -1;
		}
	}
}
