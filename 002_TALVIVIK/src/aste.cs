using System;
using MyUtils;

namespace TALVIVIK {
	/// <summary>
	/// A bar between two node indices; the coordinates come from the shared table set by
	/// HookMyWorld, so that must be called before Corini or Corfin.
	/// </summary>
	public class Linee {
		protected int corini = 0, corfin = 0;
		protected int colore = 0;
		private static double[][] coordsglo;
		public Linee (int c1, int c2, int col) {
			corini = c1; corfin = c2; colore = col;
		}
		public static void HookMyWorld (double[][] macoor) {
			coordsglo = macoor;
		}
		public int Colore () {return colore;}
		public int Icorini () {return corini;}
		public int Icorfin () {return corfin;}
		public double[] Corini () {return coordsglo[corini];}
		public double[] Corfin () {return coordsglo[corfin];}
		/// <summary>
		/// Index 0 gives the start node; any other value gives the end node.
		/// </summary>
		public double[] Cornodo (int inodo) {if (inodo == 0) return Corini(); else return Corfin();}
		public bool IsVert (double toll) {
			return MyGeomUtil.IsVert (Corini(), Corfin(), toll);
		}
		public virtual bool IsBeam () {return false;} // solo gli oggetti Aste restituiscono true
		}
	public class Aste : Linee {
		int nomasta;
		int punsez;
		int pundescri;
		double angori;
		/// <summary>
		/// Per-bar offsets of the start (row 0) and end (row 1), added to the node coordinates
		/// wherever the displaced geometry is needed.
		/// </summary>
		double[][] spoingo = new double[2][];
		/// <summary>
		/// One section library shared by all bars; HookMyWorld must set it before any section
		/// lookup.
		/// </summary>
		private static LibreriaTipi<Sezione> sezioni;
		public Aste (int c1, int c2, int col, int no, int psez, int pdescri) : base (c1,c2,col) {
			nomasta = no;
			punsez = psez;
			pundescri = pdescri;
			angori = 0.0;
			spoingo[0] = new double[3]; spoingo[1] = new double[3];
			for (int i=0; i<2; i++) for (int j=0; j<2; j++) spoingo[i][j] = 0.0;
			}
		public static void HookMyWorld (LibreriaTipi<Sezione> sezio) {
			sezioni = sezio;
			}
		public string LabelTipo () {
			return sezioni.schedetipi[punsez].LabelTipo();
			}
		public override bool IsBeam () {return true;} // SOVRASCRITTO: solo gli oggetti Aste restituiscono true
		public void SetOri(double angrad)  {
			angori= angrad; 
			}
		public int IndiceSezione () {return punsez;}
		public Sezione Sezione () {
			return sezioni.schedetipi[punsez];
			}
		public string Nomasta () {return "A"+nomasta;}
		public int Nome () {return nomasta;}
		public int Punmat () {return sezioni.schedetipi[punsez].punmat;}
		/// <summary>
		/// The distance between the displaced ends, so nodes (0,0,0) and (4,0,0) with end offset
		/// (0,3,0) give 5.
		/// </summary>
		public double LunghezzaEffettiva () { // tiene conto degli spostamenti
			double[] cc1 = new double[3];
			double[] cc2 = new double[3];
			double[] dcc1= new double[3];
			double[] dcc2= new double[3];
			dcc1 = Corini(); dcc2= Corfin();
			for (int k=0; k<3; k++) {
				cc1[k]= dcc1[k]+spoingo[0][k];
				cc2[k]= dcc2[k]+spoingo[1][k];
				}
			return MyGeomUtil.Distanza (cc1,cc2);
			}
		/// <summary>
		/// Each bar takes two lines, start offset first and then end offset, so the file needs
		/// 2*quanti lines and beam at least quanti entries.
		/// </summary>
		public static bool LeggiFileIngombri (string FileInput, int quanti, ref Aste[] beam) { 
			// quanti e' il numero di aste
			if (!System.IO.File.Exists(FileInput)) { 
				System.Windows.Forms.MessageBox.Show ("File INGOMBRI non trovato !  ", "Errore");
				return false; 
				}
			using (System.IO.StreamReader sr = System.IO.File.OpenText(FileInput)) {
				string os = null; // output string
				for (int i=0; i<quanti; i++) {
					os = sr.ReadLine();
					MyStringUtil.DecodeDoubles(os, ref beam[i].spoingo[0][0], ref beam[i].spoingo[0][1], ref beam[i].spoingo[0][2]);
					os = sr.ReadLine();
					MyStringUtil.DecodeDoubles(os, ref beam[i].spoingo[1][0], ref beam[i].spoingo[1][1], ref beam[i].spoingo[1][2]);
					}
				return true;
				} // end using StreamReader sr
			}
		/// <summary>
		/// Outputs the displaced start as origin plus three unit vectors: the bar axis, the axis
		/// derived from the growtop, and the axis derived from the reference point.
		/// </summary>
		public bool SistemaLocale (ref double[] oriloc, ref double[] xloc, ref double[] yloc, ref double[] zloc) {
			double[] cci = new double[3];  double[] ccf = new double[3];
			double[] cc1 = new double[3];  double[] cc2 = new double[3];  double[] cc3 = new double[3];  // punti rappresentativi di una sezione
			double[] inseroribis = new double[] {0,0,-1}; // serve per indicare il growtop di una beffa
			double[] mygrowtop = inseroribis;
			double[] c3loc = new double[3];
			double[][] mat = new double[3][]; 
			double[][] antimat = new double[3][];
			cci = Corini();  ccf = Corfin();
			int i;
			for (i=0; i<3; i++) {
				oriloc[i] = cc1[i]= cci[i]+spoingo[0][i];
				cc2[i] = ccf[i]+spoingo[1][i];
			}
			bool vert = MyGeomUtil.IsVert(cc1,cc2,0.01);
			double[] dir = new double[3]; // direzione principale dell'asta calcolata come (cc2-cc1)
			for (i=0; i<3; i++) dir[i] = cc2[i] -cc1[i];

			// The reference point lies in the horizontal plane through the start, perpendicular to
			// the bar's plan direction, so dir (1,0,0) gives cc3 = cc1 + (0,-100,0).
			if (!vert) {
				cc3[0] = 100.0 * dir[1] + cc1[0];
				cc3[1] = -100.0 * dir[0] + cc1[1];
				cc3[2] = cc1[2]; // attenzione alle aste quasi vert o vert neg
			} else { // caso asta vert2
				cc3[0] = cc1[0];
				cc3[1] = cc1[1] - 100;
				cc3[2] = cc1[2];
			}

			MyGeomUtil.Normalizza(ref dir); 
			for (i=0; i<3; i++)mat[i] = new double[3]; for (i=0; i<3; i++)antimat[i] = new double[3];
			// preparo la matrice di rotazione "mat" con l'orientamento proposto
			MyGeomUtil.Lambda(cc1,cc2,cc3,ref mat);
			MyGeomUtil.Invmat(mat, ref antimat);
			double[] ccg = new double[3];
			MyGeomUtil.Locglo (mygrowtop, ref ccg, cc1, antimat);
			// io voglio controllare se il growtop e' parallelo al piano x-y, se non lo e' ruotero'.
			const double tol = 0.0001;
			// If the local (0,0,-1) maps to a point below the origin, the reference point is
			// turned 90 degrees in plan and the frame is rebuilt.
			if ((cc1[2] - ccg[2]) > tol) { // non va bene -->ruotare la sezione di 90 gradi,
				cc3[0] = -dir[1] + cc1[0]; // scelta 1
				cc3[1] = dir[0] + cc1[1];
				cc3[2] = cc1[2];
				MyGeomUtil.Lambda(cc1,cc2,cc3,ref mat);
				MyGeomUtil.Invmat(mat,ref antimat);
				MyGeomUtil.Locglo (mygrowtop, ref ccg, cc1, antimat);
				}

			// The frame is rebuilt on the growtop point so the section's second axis follows it.
			MyGeomUtil.Lambda(cc1,ccg,cc3,ref mat); // condivido il grow con la trave 
			MyGeomUtil.Invmat(mat, ref antimat);
			MyGeomUtil.Gloloc(ccg, ref mygrowtop, cc1,mat);
			// Rotates the point by angori within the first two local coordinates, which applies
			// the bar's orientation angle.
			c3loc[0] = mygrowtop[0] * Math.Cos(angori) - mygrowtop[1] * Math.Sin(angori);
			c3loc[1] = mygrowtop[0] * Math.Sin(angori) + mygrowtop[1] * Math.Cos(angori);
			c3loc[2] = mygrowtop[2];
			MyGeomUtil.Locglo (c3loc, ref ccg, cc1, antimat);

			// poi creo i vettori locali per l'asta

			MyGeomUtil.Gloloc(cc3, ref mygrowtop, cc1,mat);
			c3loc[0] = mygrowtop[0] * Math.Cos(angori) - mygrowtop[1] * Math.Sin(angori);
			c3loc[1] = mygrowtop[0] * Math.Sin(angori) + mygrowtop[1] * Math.Cos(angori);
			c3loc[2] = mygrowtop[2];
			MyGeomUtil.Locglo (c3loc, ref cc3, cc1,antimat);

			for (i=0; i<3; i++) {
				xloc[i]=cc2[i]-oriloc[i]; // attenzione qui e' normalizzato
				yloc[i]=ccg[i]-oriloc[i];
				zloc[i]=cc3[i]-oriloc[i];
				}

			MyGeomUtil.Normalizza(ref xloc);
			MyGeomUtil.Normalizza(ref yloc);
			MyGeomUtil.Normalizza(ref zloc);

			return true;
			}
		/// <summary>
		/// The local frame as origin, bar axis, section height axis (Altezza: the growtop axis,
		/// vertical for a horizontal bar) and section base axis (Base: the horizontal axis, -zloc);
		/// with versobase false the base axis is given reversed, so that the bar axis, the height
		/// axis and the fourth vector make a right-handed set.
		/// </summary>
		public bool SistemaLocale (ref double[] v0, ref double[] v1, ref double[] v2, ref double[] v3, bool versobase) {
			double[] ori = new double[3], xl = new double[3], yl = new double[3], zl = new double[3];
			if (!SistemaLocale(ref ori, ref xl, ref yl, ref zl)) return false;
			for (int i=0; i<3; i++) {
				v0[i] = ori[i];  v1[i] = xl[i];  v2[i] = yl[i];
				v3[i] = versobase ? -zl[i] : zl[i];
				}
			return true;
			}
		/// <summary>
		/// The two displaced ends: the node coordinates plus the bar's end offsets.
		/// </summary>
		public double[][] CoordEstre () {
			double[][] ce = new double[2][];
			for (int i=0; i<2; i++) {
				ce[i] = new double[3];
				for (int k=0; k<3; k++) ce[i][k] = Cornodo(i)[k] + spoingo[i][k];
				}
			return ce;
			}
		public double[] SpoIngoFin { get { return spoingo[1]; } }
		/// <summary>Height of the bar's section.</summary>
		public double AltsezG () { return sezioni.schedetipi[punsez].Altezza; }
		public bool IsHor (double toll) { return MyGeomUtil.IsOrizz (Corini(), Corfin(), toll); }
		/// <summary>Length between the two nodes, offsets left out.</summary>
		public double Lunghezza () { return MyGeomUtil.Distanza (Corini(), Corfin()); }
		/// <summary>Name of the start node, -1 when no node stands on it.</summary>
		public int Nome1Nodo (Nodo[] nodi) { return Nodo.NomeSuCoord (corini, nodi); }
		/// <summary>
		/// Fills puntingo[component][0 = start face, 1 = end face][polygon][point] with 3D
		/// coordinates; on failure numrep is 0 and puntingo is null.
		/// </summary>
		public bool CreaPuntiIngombro (out int numrep, out double[][][][][] puntingo, ref string errstring) {
			double[][][][] contorno;
			Sezione sez = sezioni.schedetipi[punsez];
			bool ok = sez.CreaContorno (out contorno);
			errstring = null;
			if (!ok) {
				// Sections of type SezionePerInerzie fail without an error message.
				if ( !(sez is SezionePerInerzie) ) {
					errstring = "Non generata sezione " + sez.LabelTipo() + " ( asta A" + nomasta + " )"; 
					} // fine si stringa non generata
				numrep = 0;  puntingo = null;  return false;}
  			numrep = sez.numcomponenti;
			double[] cc1 = new double[3]; double[] cc2 = new double[3]; 
			double[] c3s = new double[3]; double[] xlo = new double[3];  // cc1 origine  ; cc2 punto sull'asse X ; c3s punto sull'asse Z
			// The output order is origin, axis, second axis, third axis, so cc2 receives the bar
			// axis, c3s the growtop axis and xlo the third axis.
			SistemaLocale(ref cc1, ref cc2, ref c3s, ref xlo);
			bool invertix = false;
			double iec = LunghezzaEffettiva();
			puntingo = new double[numrep][][][][]; // predispongo l'array che sara' restituito nel parametro
			for (int i=0; i<numrep; i++) { // per ogni componente di ciascuna sezione
				int nlocali = contorno[i].Length; // e' il numero di poligoni n punti-ingombro
				puntingo[i] = new double[2][][][]; // sono gli (n+1) punti di ingombro di ciascun poligono dei "nlocali" poligoni piu' eventuali P-ISY
				puntingo[i][0] = new double[nlocali][][];
				puntingo[i][1] = new double[nlocali][][];
				for (int j=0; j<nlocali; j++) {
					int quanti1 = contorno[i][j].Length;
					puntingo[i][0][j] = new double[quanti1][];
					puntingo[i][1][j] = new double[quanti1][];
					for (int k=0; k<contorno[i][j].Length; k++) { // per ogni punto appartenente ad una poligonale
						puntingo[i][0][j][k] = new double[3]; // e' un punto con tre attributi
						puntingo[i][1][j][k] = new double[3];
						if (invertix) {
							for (int l=0; l<3; l++) {
								puntingo[i][1][j][k][l]=cc1[l] + xlo[l]*contorno[i][j][k][1]+c3s[l]* contorno[i][j][k][0]; 
								puntingo[i][0][j][k][l]=cc1[l] + cc2[l]*iec+xlo[l]*contorno[i][j][k][1]+c3s[l]* contorno[i][j][k][0];
								}
							} else { 
							for (int l=0; l<3; l++) {
								puntingo[i][0][j][k][l]=cc1[l] + xlo[l]*contorno[i][j][k][1]+c3s[l]* contorno[i][j][k][0];
								// The end face is the start face shifted by the unit bar axis
								// times the displaced length.
								puntingo[i][1][j][k][l]=cc1[l] + cc2[l]*iec+xlo[l]*contorno[i][j][k][1]+c3s[l]* contorno[i][j][k][0];
								} // end for l da 0 a 2
							} // end else (not invertix)
						} // fine for k
					} // fine for j
				} // fine for i
			return true;
			} 
		}
	}
