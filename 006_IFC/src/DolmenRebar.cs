using System;
using System.Collections;
using System.IO;

using MyUtils;

namespace IFC
{
	/// <summary>
	/// Dolmen Rebar: stuff common to all types of rebars
	/// </summary>
	public class DolmenRebar
	{
		/// <summary>
		/// Multiplier on the bar diameter used for the bend radius where a bar turns a corner.
		/// </summary>
		protected static double moltracc   = 3.5 ;		// moltiplicatore del diametro pr calcolo raccordi
		/// <summary>
		/// Largest angle of one chord when an arc is approximated by a polygon: pi/8 gives at least
		/// four chords per quarter turn.
		/// </summary>
		protected static double deltang    = Math.PI/8;	//angilo massimo ad arco poligonale di raccordo

		/// <summary>
		/// Diameter scaled by 0.1 from the value given to the constructor: 16 becomes 1.6.
		/// </summary>
		protected double diabar; // nel nostro modello si usano i MILLIMETRI: 't
		/// <summary>
		/// Integer diameter as the file gives it, so 16 stays 16.
		/// </summary>
		protected int phi;		// diametro effettivamente utilizzato per i ferri

		public DolmenRebar(double dia)
		{
			// The two fields are kept a factor of ten apart: dia 16 gives diabar 1.6 and phi 16.
			diabar = 0.1 * dia;
			phi = (int)dia;
		}

		public double Dia
		{
			get {return diabar;}
			set 
			{
				diabar = value;
				// Keeps the factor of ten: a Dia of 1.6 gives a Phi of 16.
				phi = (int)(10.0*diabar);
			}
		}

		public int Phi
		{
			get {return phi;}
		}

		/// <summary>
		/// Multiplier on the diameter that sets the total out-of-plane offset given to a crossing
		/// bar.
		/// </summary>
		private static double moltx    = 1.1; //nuovo valore UNIFICATO !!

		/// <summary>
		/// Espande l"armatura" partendo dal diagramma Z-Y-------------------------------------
		/// </summary>
		/// <param name="ZY">Sistema di riferimento Z Y</param>
		/// <param name="axarm">Punti dell'armatura: ottenuti espadendo</param>
		/// <param name="moltraggio">Diametro del ferro per il raggio di raccordo: 1.0 diametro DOLMEN; 3.5 diaframmi </param>
		public bool ExpandArm3D(double[][]ZY, out double[][]axarm, double moltraggio)
		{
			// Stays null on every false return.
			axarm = null;
			// g is the smallest gap between stored points: a fillet point closer than 1.0 to the
			// last stored point is dropped.
			double e, g=1.0;
			double[][] racc = null;
			double[][] arco = null;

			//---------
			int ni = -1, nf = -1, I=0, F=ZY.Length;
			// h is true when the polyline crosses itself; ni and nf then mark the crossing stretch
			// in ZY.
			bool h = MyGeomUtil.PuntiIncrocio(ZY, ref ni, ref nf);

			if(h)
			{
				// Only the crossing stretch is used for the orientation test when there is one.
				I = ni;
				F = nf;
			}
			
			double[][] R;
			R = new double[F-I][];
			int m =0;
			// Y is negated before the area is taken, so the sign of the area refers to the flipped
			// axis.
			for(int iz=I; iz<F;iz++)
			  R[m++] = new double[] {ZY[iz][0], -ZY[iz][1]};


			double d = MyGeomUtil.Area(R);
			// A positive area means counter-clockwise. The contour is reversed so fillets are
			// always built with one winding.
			if (d>0)	//senso antiorario, il gioco non vale, ribalto (decine)
			{
				MyGeomUtil.RovesciaContorno(ref ZY);

				// After the reversal the old indices point at the wrong vertices, so the crossing
				// is found again.
				if(h)
				{
					// dato che ZY viene ribaltato deltro nuovo incrocio
					MyGeomUtil.PuntiIncrocio(ZY, ref ni, ref nf);
				}
			}
			//---------
			ArrayList arrayPointer = new ArrayList();
			double[] a =new double[] {ZY[0][0],ZY[0][1]};
			arrayPointer.Add(a);
			int n = ZY.Length;
			I=ni; 
			F=nf;
			// The first and last vertices are never filleted. Every inner vertex is replaced by
			// its fillet points.
			for(int z=1; z<n-1; z++)
			{
				// The end of the crossing is recorded before this vertex's points are added, so it
				// points at the last point of the previous vertex.
				if (z==F) nf=arrayPointer.Count;
				// A third coordinate carries the arc radius of the preceding side; a value under
				// 0.0001 is treated as a straight side.
				if (ZY[ z ].Length>2) //considera raccordi [((( se ci sono
				{//ci sono lati successivo e precedente
					if (Math.Abs(ZY[z-1][2])>0.0001) 
					{
						e = Math.Abs(ZY[z-1][2]);//traggio del raccordo
						// On the last inner vertex the arc and the closing fillet are built
						// together, because no later side is left to close it.
						if (z==n-2) //ultimo, in questo caso attento!!!!
						{
							double[] coseno  =a; // =PREVIUS
							if (!MyGeomUtil.CreaPuntiRaccordo(moltraggio*diabar, deltang,
								coseno[0],-coseno[1],ZY[z][0],-ZY[z][1],ZY[z+1][0],-ZY[z+1][1],ref racc)) return false;
							if (!MyGeomUtil.CreaArco(e,deltang, 
								coseno[0],-coseno[1],racc[0][0],racc[0][1],ref arco)) return false;
							for (int i=0; i<arco.Length; i++)
							{
								double[] pt = new double[]{arco[i][0], -arco[i][1]};
								a=pt;
								arrayPointer.Add(a);
							}
						}//ultimo
						else
						{
							// Any other arc is built from the last stored point to this vertex.
							// Its points go into racc and are added by the loop below.
							if (!MyGeomUtil.CreaArco(e,deltang,
								a[0], -a[1] , ZY[z] [0],-ZY[z] [1] , //coseno
								ref racc)) return false;
						}
						
						
					}else
					{
						//Caso 2: raccordo a spigolo 
						if (!MyGeomUtil.CreaPuntiRaccordo(moltraggio*diabar, deltang,
							a[0],-a[1],   ZY[z][0],-ZY[z][1] ,ZY[z+1][0 ],-ZY[z+1][1 ],ref racc)) return false;

				
					}
					//inserimento punti di raccordo solo SE maggiori del un epsilon
					for(int iar=0; iar<racc.Length; iar++)
					{
						//voodoo per finire il ciclo
						double[] pt = new double[]{racc[iar][0], -racc[iar][1]};
						// a always follows the last generated point, even when it is too close to
						// be stored, so the next fillet starts from it.
						a = pt;
						double[] pt1 = (double[])arrayPointer[arrayPointer.Count-1];
						if (MyGeomUtil.Distanza(a, pt1)>g)
						{
							arrayPointer.Add(a);
						}
					}//
				}
				else 
				{//non ci sono lati successivo e precedente
					//Caso 2: raccordo a spigolo 
					if (!MyGeomUtil.CreaPuntiRaccordo(moltraggio*diabar, deltang,
						a[0],-a[1],	  ZY[z][0],-ZY[z][1]  ,ZY[z+1][0 ],-ZY[z+1][1 ],ref racc)) return false;

				
					for(int iar=0; iar<racc.Length; iar++)
					{
						//voodoo per finire il ciclo
						double[] pt = new double[]{racc[iar][0], -racc[iar][1]};
						a = pt;
						double[] pt1 = (double[])arrayPointer[arrayPointer.Count-1];
						if (MyGeomUtil.Distanza(a, pt1)>g)
						{
							arrayPointer.Add(a);
						}
					}//
				}

				// The start of the crossing is recorded after this vertex's points are added, so
				// it points at its last stored point.
				if (z==I) ni = arrayPointer.Count-1;
			} //end z
		
			//// INIZIO patch
			if (ZY[0].Length>2) //verifica presenza coordinate aggiuntive (raccordi)
			{

				// If the last side is an arc, a fillet is built towards the end point. Its points
				// are not added to the list here.
				if (Math.Abs(ZY[n-2][2])>0.0001)  //chiudi forse limite z
				{// c'è fino all'ultimo, poi non c'è + niente
					if(!MyGeomUtil.CreaPuntiRaccordo(moltraggio*diabar, deltang,
						a[0], -a[1],
						ZY[n-1][0],-ZY[n-1][1],ZY[n-1][0],-ZY[n-1][1],ref racc)) return false;
				}//n-2
			}
			////// fine patch
			double[] last = new double[] {ZY[n-1][0],ZY[n-1][1]};
			// The end point is always appended, so the output has at least its first and last
			// vertices.
			a = last;
			arrayPointer.Add(a);

			//Copio in matrice ntrcst
			axarm = new double [arrayPointer.Count][]; 
			for(int i=0;i<arrayPointer.Count;i++)
			{
				a =(double[])arrayPointer[i];
				// Every point starts with zero as its third coordinate. Only a crossing bar gets
				// other values below.
				axarm[i] = new double[3] {a[0], a[1], 0};

			}//end

			if(h)
			{//geometria da piegare e distribuire
				// The crossing bar gets a linear rise along its whole length. The rise over the
				// crossing stretch equals moltx times the diameter.
				double l, dl;
				
				double L=0;
				// L is the length of the crossing stretch only, measured over the output points.
				for (int i = ni+1; i <= nf; i++)
				  L += MyGeomUtil.Distanza(axarm[i], axarm[i-1]);

				// Example: diabar 1.6 and L 100 give dl 0.0176, so the crossing stretch rises
				// 1.76.
				dl = moltx * diabar / L;
				// A very long crossing stretch or a zero diameter gives a rise too small to
				// separate the bars, so the whole expansion fails.
				if (dl < 10E-6)
					return false;

				axarm[0][2] = 0.0;
				for (int i = 1; i < axarm.Length; i++)
				{
					l = MyGeomUtil.Distanza(axarm[i], axarm[i-1]);
					axarm[i][2] = axarm[i - 1][2] + dl*l;
				}
				
				// Half the final rise is subtracted from every point, so the bar spans from -tL to
				// +tL about the plane.
				double tL = 0.5 * axarm[axarm.Length-1][2];
				for (int i=0; i<axarm.Length; i++) 
					axarm[i][2] -= tL;
			}//h

				
			return true;
		}


		//READ data stuff ------------------------------------------------
		/// <summary>
		/// Legge le armature per i POLIGONI
		/// </summary>
		/// <param name="macroguscio"></param>
		/// <param name="NetRebars"></param>
		/// <param name="CampoRebars"></param>
		/// <param name="TravataRebars"></param>
		/// <returns></returns>
		public static bool ReadShellRebars(TALVIVIK.Macrogusci macroguscio,
			out ElbidDiffRebars NetRebars, out ElbidCampoRebars[] CampoRebars, out ElbidTravataRebars[]TravataRebars)
		{
			// All outputs stay null when the file is missing.
			NetRebars = null;
			CampoRebars = null;
			TravataRebars = null;

			if(!File.Exists(macroguscio.FileEse))
				return false;

			string p;
			double A, B;
			double asup = 0, ainf = 0;
			// asup and ainf are read here but are not used further in this method.
			macroguscio.Spessori(0, ref asup, ref ainf);

			StreamReader sr = File.OpenText(macroguscio.FileEse);

			try
			{
				// testina del file
				p = sr.ReadLine().Trim();

				// A header holding "/" carries two values: A lies between "A-" and "/", and B lies
				// after "/" up to the next '-'.
				if(p.Contains("/"))
				{
					string q = MyStringUtil.ShiftAfter("A-", p);
					q = MyStringUtil.CloseRight('/', q);
					A = Double.Parse(q);

					q = MyStringUtil.ShiftAfter("/", p);
					q = q.Substring(0, q.IndexOf('-'));
					B = Double.Parse(q);
					NetRebars = new ElbidDiffRebars(A, B);
				}

				// Skips the rest of the header. A file without "[fck" ends in a null line and
				// throws.
				do
				{
					p = sr.ReadLine().Trim();
				}while(!p.Contains("[fck"));
				// testine(stè) finita(e) DUE!

			
				int ncampi;
				int tipo;
				int npassi ;
				double diamax =0;
				double passomin=0;
				double diamin =0;
				double passomax=0;
		
				p = sr.ReadLine().Trim(); //p[0] is number of campi on superior side
				// Int16.Parse caps every count at 32767 and throws on an empty or decimal field.
				ncampi = Int16.Parse(p);

				// With no fields CampoRebars stays null, while TravataRebars below is always
				// allocated.
				if(ncampi>0)
				{
					CampoRebars = new ElbidCampoRebars[ncampi];

					// loop on campi 
					for(int k = 0;k<ncampi;k++)
					{
						// Each field takes three lines: type, minimum diameter and pitch; then
						// maximum diameter and pitch; then A and the number of pitches.
						p = sr.ReadLine().Trim(); //p[0] is tipsup
						string[] tok = MyStringUtil.DecodeSubStrings(p);
						tipo = Int16.Parse(tok[0]);
						diamin = Double.Parse(tok[1]);
						passomin = Double.Parse(tok[2]);
		
						p = sr.ReadLine().Trim(); //p[0] is tipsup
						string[] tok1 = MyStringUtil.DecodeSubStrings(p);
						diamax = Double.Parse(tok1[0]);
						passomax = Double.Parse(tok1[1]);

						p = sr.ReadLine().Trim(); //p[0] is tipsup
						string[] tok2 = MyStringUtil.DecodeSubStrings(p);
						A = Double.Parse(tok2[0]);
						npassi =  Int16.Parse(tok2[1]);

					
						CampoRebars[k] = new ElbidCampoRebars(A, npassi, (tipocampo)tipo, 
							diamin, passomin, diamax,passomax);
					}
				}

				// The line after the fields is skipped. The next line holds the count of beam
				// strips.
				p = sr.ReadLine().Trim();
				p = sr.ReadLine().Trim(); //travate
			
				int numtravate;
				numtravate = Int16.Parse(p);
				//travate
				TravataRebars = new ElbidTravataRebars[numtravate];
				if(numtravate>0)
				{
					double lung=0, diaele=0;
					for(int k = 0;k<numtravate;k++)
					{
						// Each beam strip takes four lines. The fourth is read and discarded.
						p = sr.ReadLine().Trim(); 
						string[] tok = MyStringUtil.DecodeSubStrings(p);
						tipo = Int16.Parse(tok[0]);
						diamin = Double.Parse(tok[1]);
						passomin = Double.Parse(tok[2]);

						p = sr.ReadLine().Trim();
						string[] tok1 = MyStringUtil.DecodeSubStrings(p);
						diaele = Double.Parse(tok1[0]);
						A  = Double.Parse(tok1[1]);
						lung= Double.Parse(tok1[2]);
						passomax = Double.Parse(tok1[3]);

						p = sr.ReadLine().Trim(); 
						string[] tok2 = MyStringUtil.DecodeSubStrings(p);
						diamax = Double.Parse(tok2[0]);

						npassi = Int16.Parse(tok2[1]);

						TravataRebars[k] = new ElbidTravataRebars(A, npassi, (tipocampo)tipo, 
							diamin, passomin, lung, diaele, passomax);

						p = sr.ReadLine().Trim(); 	
					}
				}
			}
			finally
			{
				// The reader is released even when parsing throws. The exception still reaches the
				// caller.
				if(sr!=null)
					sr.Dispose();
			}

			return true;
		}


		/// <summary>
		/// Legge le armature per i pilastri
		/// </summary>
		/// <param name="elecont"></param>
		/// <param name="LongRebarRules"></param>
		/// <param name="Pilastro"></param>
		/// <param name="campistaffe"></param>
		/// <param name="FerriLong"></param>
		public static bool ReadColumnRebars(TALVIVIK.Elecont1D elecont, 
			ColumnArmRules LongRebarRules,
			out PilGeometry Pilastro, 
			out ArrayList campistaffe,  
			out ColumnLongRebar[][] FerriLong)
		{ 
			campistaffe = null;
			Pilastro = null;
			FerriLong = null;

			if(!File.Exists(elecont.FileEse))
				return false;
			
			// Every keyed line below holds its value in tokens[0] and its indices from tokens[2]
			// onward.
			campistaffe = new ArrayList();

			//dichiarazioni di comodo
			string p;
			int nAste = 0;
			int ntipost = 0;
			int nmaxtop =0;
			int nt,t,i,j,k,l,m,o;
			
			
			//dichiarazioni da inizializzare e valorizzare definitivamente alla fine
			double[] lstAst = null;
			int[] iptsz = null;
			double[] diast = null;//Dia staffe in original unit
			double[][] lstpc = null;//Due coordinate per asta: xt e xp [3]
			int[][] p8t = null;//codici: commento, targa e passo -1 #
			double[][] diastpc = null;//Tre codici diametri per ciascuna asta [3]
			double[][] pasastpc = null;//Tre codici passi per ciascuna asta [3]
			double[][][][] zpys = null;
			double[][][][] pezsez = null;
			double[] asezio = null;
			double HF = 0 ; //Fondazione
			//STAFFE
			tipopezzostaffa[][] PeStaf = null;
			tiposezpil[] ptsez = null;
			
			//lettura attiva ------------------------------------
			System.IO.StreamReader sr = System.IO.File.OpenText(elecont.FileEse);

			try
			{
				do
				{
					#region  PILASTRO BASE
					//[nasta] (n aste) [dimensione fondaz]
					//parte con dichiarazioni di comodo
					p = sr.ReadLine().Trim();
					// This key must come before every per-member key, because the per-member
					// arrays are created here.
					if(p.Contains("[nroast]"))
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						nAste = Int16.Parse(tokens[0]);

						Pilastro = new PilGeometry(nAste);
						
						lstAst = new double[nAste];//luci delle aste anali MODELLO
						// Section pointers and stirrup diameters have one more slot than members;
						// slot 0 refers to the foundation.
						iptsz = new int[nAste+1];//punt sezioni  elementi ANALISI[nAste +1]
						diast = new double[nAste+1];//Dia staffe in original unit
						lstpc = new double[nAste][];//Due coordinate per asta: xt e xp [3]
						p8t = new int[nAste][];//codici: commento, targa e passo -1 #
						diastpc = new double[nAste][];//Tre codici diametri per ciascuna asta [3]
						pasastpc = new double[nAste][];//Tre codici passi per ciascuna asta [3]

						FerriLong = new ColumnLongRebar[nAste][];
						for(k=0; k<nAste; k++)
						{
							lstpc[k] = new double[2];
							p8t[k] = new int[3];
							diastpc[k] = new double[3];
							pasastpc[k] = new double[3];
						}
					}
					#endregion

					
					#region [nomi nodi aste del piano]
					else if(p.Contains("[NomeNodoIni_piano"))
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						// Pilastro.nodini and punsezio come from PilGeometry and are indexed by
						// member.
						Pilastro.nodini[k]= Int16.Parse(tokens[0]);
					}
					#endregion

					
					#region [*] luci delle aste											 
					else if(p.Contains("[lunast_ast"))
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						lstAst[k] = Double.Parse(tokens[0]);
					}
					#endregion
					
					#region [*]sez fi asta
					else if(p.Contains("[punsez_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						Pilastro.punsezio[k] = Int16.Parse(tokens[0]);
					}
					#endregion
					#region [lunghezza cridial]
					else if(p.Contains("[luncri_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						m = Int16.Parse(tokens[3]);
						// m selects the base length (0) or the top length (1).
						lstpc[k][m] = Double.Parse(tokens[0]);
					}
					#endregion
					#region [punteggiatura cridial]
					else if(p.Contains("[punStT_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						m = Int16.Parse(tokens[3]);
						p8t[k][m] = Int16.Parse(tokens[0]);
					}
					#endregion
					#region [diametro staffe]
					else if(p.Contains("[diaStC_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						m = Int16.Parse(tokens[3]);
						// Index m selects base (0), centre (1) or top (2) stirrups, and the
						// pitches below follow the same order.
						diastpc[k][m] = Double.Parse(tokens[0]);
					}
					#endregion
					#region [passo staffe-mm]
					else if(p.Contains("[pasStC_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						m = Int16.Parse(tokens[3]);
						pasastpc[k][m] = Double.Parse(tokens[0]);
					}
					#endregion
					#region [psetra_stt]
					else if(p.Contains("[psetra_stt")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						iptsz[k] = Int16.Parse(tokens[0]); //punteggiatura stalla attraversata
					}
					#endregion
					#region [dxtra_stt]
					else if(p.Contains("[dxtra_stt")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);
						diast[k] = Double.Parse(tokens[0]); //Diametro stella
					}
					#endregion
					
					
					#region [* spepli]
					else if(p.Contains("[spepli]")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);//fondazione
						HF = Double.Parse(tokens[0]);
					}
					#endregion

					#region [nroStT]
					else if(p.Contains("[nroStT]")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						ntipost = Int16.Parse(tokens[0]);

						// "[nroStT]" must come before the fT1 keys that fill these arrays.
						pezsez = new double[ntipost][][][];
						PeStaf = new tipopezzostaffa[ntipost][];
					}
					#endregion
					#region [fT1_nroPzz_stt]
					else if(p.Contains("[fT1_nroPzz_stt")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k  = Int16.Parse(tokens[2]);
						nt = Int16.Parse(tokens[0]);

						pezsez[k] = new double[nt][][];
						PeStaf[k] = new tipopezzostaffa[nt];
					}
					#endregion
					#region [fT1_tipPez_ast_pzz]
					else if(p.Contains("[fT1_tipPez_ast_pzz")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						// When the first token is still the key, the line carries no type name,
						// and the indices sit one place earlier.
						if(tokens[0].Contains("[fT1_tipPez_ast_pzz"))//definita con prima priorità
						{
							k = Int16.Parse(tokens[1]);
							l = Int16.Parse(tokens[2]);
							PeStaf[k][l] = tipopezzostaffa.nondefinito;
						}
						else
						{
							k = Int16.Parse(tokens[2]);
							l = Int16.Parse(tokens[3]);
							if (p.Contains("rettangolare"))
								PeStaf[k][l] = tipopezzostaffa.rettangolare;
							else if(p.Contains("moietta"))
								PeStaf[k][l] = tipopezzostaffa.moietta;
							else
								PeStaf[k][l] = tipopezzostaffa.nondefinito;
						}
					}
					#endregion

					#region [fT1_nroVeS_ast_pzz]
					else if(p.Contains("[fT1_nroVeS_ast_pzz")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]);//Asta
						l = Int16.Parse(tokens[3]);//Numero Pezzi Staffa Tipo
						nmaxtop = Int16.Parse(tokens[0]);
						// Each stirrup vertex holds Z, Y and R, written by the three keys below.
						pezsez[k][l] = new double[nmaxtop][];//# punti sez verti
						for(i=0;i<nmaxtop;i++)
						{
							pezsez[k][l][i] = new double[3];
						}
					}
					#endregion

					#region [fT1_Zstf_ast_pzz_ves]"
					else if(p.Contains("[fT1_Zstf_ast_pzz_ves")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]); //Asta
						l = Int16.Parse(tokens[3]); //Numero Pezzi Staffa Tipo
						m = Int16.Parse(tokens[4]); //Vertice Staffa Attuale

						pezsez[k][l][m][0] = Double.Parse(tokens[0]);
					}
					#endregion
					#region [fT1_Ystf_ast_pzz_ves]
					else if(p.Contains("[fT1_Ystf_ast_pzz_ves")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]); //Asta
						l = Int16.Parse(tokens[3]); //Numero Pezzi Staffa Tipo
						m = Int16.Parse(tokens[4]); //Vertice Staffa Attuale

						pezsez[k][l][m][1] = Double.Parse(tokens[0]);
					}
					#endregion
					#region [fT1_Rstf_ast_pzz_ves]
					else if(p.Contains("[fT1_Rstf_ast_pzz_ves")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						k = Int16.Parse(tokens[2]); //Asta
						l = Int16.Parse(tokens[3]); //Numero Pezzi Staffa Tipo
						m = Int16.Parse(tokens[4]); //Vertice Staffa Attuale

						pezsez[k][l][m][2] = Double.Parse(tokens[0]);
					}
					#endregion

					#region [pi3_nrosez]
					else if(p.Contains("[pi3_nrosez]")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						nt = Int16.Parse(tokens[0]);
						// "[pi3_nrosez]" must come before the section keys. Every section height
						// starts at zero.
						zpys = new double[nt][][][];

						asezio = new double[nt];
						ptsez =  new tiposezpil[nt];
						for (t=0; t<nt; t++)
							asezio[t] = 0.0;  
					}	
					#endregion

					#region [se2_nroCon_sez]
					else if(p.Contains("[se2_nroCon_sez"))  
					{
						string[] tokens;
						tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						short nz = Int16.Parse(tokens[0]);
						zpys[j] = new double[nz][][];
					}
					#endregion
					#region [se2_sez_contorno ]
					else  if(p.Contains("[se2_tipo_sez"))
					{
						//type of encoding : ha a capo (possibile modifica di trc non invocare)
						string[] tokens= MyStringUtil.DecodeTRCSubStrings(p);
						// The section index is read from the token after the key, because this
						// line can carry its type and key in varying places.
						j = 0;
						for(k=0; k<tokens.Length; k++)//keys: [[se2
						{
							if(tokens[k].Contains("[se2_tipo_sez"))
							{
								j = Int16.Parse(tokens[k+1]);
							}
						}

						if (tokens[0].Contains("RETTANGOLARE")) 
							ptsez[j]=tiposezpil.rettangolare;
						else if (tokens[0].Contains("CIRCOLARE")) 
							ptsez[j]=tiposezpil.circolare;
						else
							ptsez[j]=tiposezpil.nondefinita;
					}
					
					#endregion
					#region [se2_NroVer_sez_con]
					else if(p.Contains("[se2_NroVer_sez_con")) //precede sono info preliminari
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]); //sezione
						k = Int16.Parse(tokens[3]); //contorno
						// Each vertex holds local z and y.
						zpys[j][k] = new double[(int)Int16.Parse(tokens[0])][];//# vertici
						for(m=0; m<zpys[j][k].Length;m++)
						{
							zpys[j][k][m] = new double[2];
						}
					}
					#endregion
					#region [se2_Zver_sez_con_ver]  sezione, contorno, vertice
					else if(p.Contains("[se2_Zver_sez_con_ver"))   
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]); //sezione
						k = Int16.Parse(tokens[3]); //contorno
						m = Int16.Parse(tokens[4]); //vertice
						zpys[j][k][m][0] = Double.Parse(tokens[0]);//coordinata locale z
					}
					#endregion
					#region [se2_Yver_sez_con_ver]
					else if(p.Contains("[se2_Yver_sez_con_ver")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]); //sezione
						k = Int16.Parse(tokens[3]); //contorno
						m = Int16.Parse(tokens[4]); //vertice
						zpys[j][k][m][1] = Double.Parse(tokens[0]);//coordinate locale y
					}
					#endregion
					#region [fse_nrofer_ast]  asta
					else if(p.Contains("[fse_nrofer_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						nt = Int16.Parse(tokens[0]);
						
						// Bars are created here, so their coordinates and diameters must come
						// after this key.
						FerriLong[j] = new ColumnLongRebar[nt];
						for (t = 0; t<nt; t++)
							FerriLong[j][t]=new ColumnLongRebar();
					}
					#endregion
					#region [fse_Zfer_ast]	asta, ferro
					else if(p.Contains("[fse_Zfer_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						k = Int16.Parse(tokens[3]);
						FerriLong[j][k].coords[0]= Double.Parse(tokens[0]);
					}
					#endregion
					#region [fse_Yfer_ast]
					else if(p.Contains("[fse_Yfer_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						k = Int16.Parse(tokens[3]);
						FerriLong[j][k].coords[1]=Double.Parse(tokens[0]);
					}
					#endregion
					#region [fse_Dfer_ast]
					else if(p.Contains("[fse_Dfer_ast")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						k = Int16.Parse(tokens[3]);
						FerriLong[j][k].Dia = Double.Parse(tokens[0]);
					}
					#endregion
					
				}while(!sr.EndOfStream);
			}
			finally
			{
				if(sr!=null)
					sr.Dispose();
			}

			//decodifica sfrnttemo d in disegni
			if (!ColumnLongRebar.AssignPositions(Pilastro.punsezio, ptsez, ref FerriLong))
				return false;

			// Positions must be assigned before the offsets.
			ColumnLongRebar.DeltaPos(FerriLong);

			for (t = 0; t<zpys.Length; t++)
			{
				double[][] boco = MyGeomUtil.Confini(zpys[t]);
				// The section height is the spread of its bounding box along the second axis.
				asezio[t] = Math.Abs(boco[1][1] - boco[1][0]);
			}

			Pilastro.CreaAscisse(lstAst);

			campistaffe = new ArrayList();
			double d, ld, lt, lc;
			int ap;
			j=0;

			//pillar data  FROM TRC
			for (;j<nAste;j++)
			{
				d  = lstAst[j];
				ld = lstpc[j][0];

				//asta del pilastro
				ap=  iptsz[j+1];
				// A positive pointer in the next slot means another section sits at the top. The
				// top length is then increased by that section's height.
				if(ap>0)
				{
					if(lstpc[j][1]>0)
					{
						lt = lstpc[j][1] + asezio[ap];
						lc = d - ld - lt;
					}
					else
					{
						lt=0;
						lc= d-ld;
					}
				}
				else
				{
					lt = lstpc[j][1];
					lc = d -ld-lt;
				}
			
				//staffe
				t= (int)((ld-1)/pasastpc[j][0] + 0.5);//base
				m= (int)((lt-1)/pasastpc[j][2] + 0.5);//sommita
				o= (int)((lc-1)/pasastpc[j][1]) +1;//1  pasSTCen
				// h and st are the pitches actually used so the spacing fills ld and lt exactly.
				// They are used only when t or m is positive.
				double h = ld/t;//pasSTCbas
				double st = lt/m;//pasSTCsom
				// kc centres the centre stirrups in lc. With lc 100, seven at 15 span 90, so kc is
				// 5.
				double kc = 0.5*(lc-(o-1)*pasastpc[j][1]);

				tiposezpil tipo = ptsez[Pilastro.punsezio[j]];

				if((p8t[j][0]>= 0) && (t>0))//tipstaba
				{
					ColumnStirrupAssembly staffe = new ColumnStirrupAssembly(j, 0.0, t+1, h, 
						pasastpc[j][0], p8t[j][0], 10.0*diastpc[j][0]);
					staffe.GenAxe(tipo, pezsez[staffe.Puntip], PeStaf[staffe.Puntip]);
					campistaffe.Add(staffe);
				}
				if((p8t[j][1]>=0) && (o>0))//tipstaen
				{
					ColumnStirrupAssembly staffe = new ColumnStirrupAssembly(j, lstpc[j][0]+kc, o, pasastpc[j][1],
						pasastpc[j][1], p8t[j][1], 10.0*diastpc[j][1]);
					staffe.GenAxe(tipo, pezsez[staffe.Puntip], PeStaf[staffe.Puntip]);
					campistaffe.Add(staffe);
				}
				if((p8t[j][2]>=0) && (m>0))//tipstaso
				{
					ColumnStirrupAssembly staffe = new ColumnStirrupAssembly(j, lstAst[j]-lt, m, st,
						pasastpc[j][2], p8t[j][2], 10.0*diastpc[j][2]);
					staffe.GenAxe(tipo, pezsez[staffe.Puntip], PeStaf[staffe.Puntip]);
					campistaffe.Add(staffe);}
			}//end J

			// Indexes are set after all fields are added, because later references depend on the
			// list order.
			StirrupAssembly.SetIndexes(ref campistaffe);//serve per riferimenti remoti
			
			//inizio definizione dei ferri

			//fondazione
			if(iptsz[0]>=0)
				Pilastro.HFond = asezio[iptsz[0]];
			else
				Pilastro.HFond = HF;

			// ddx is a side sign. It flips after most members, so laps on consecutive members
			// alternate sides.
			double ddx = 1.0;//generico
			
			for (t=0; t<FerriLong[0].Length; t++)
				FerriLong[0][t].GenAxeFond(ddx, LongRebarRules, lstAst[0], Pilastro.HFond);

			// A single member uses only the foundation bars.
			if(nAste==1)
				return true;

			j=1;
			
			for(; j<nAste-1; j++)  
			{
				//evitano errori di calcolo perchè  i ferri finivano sotto ai ferri   

				//ferri alzati
				if (Pilastro.punsezio[j] != Pilastro.punsezio[j+1])
				{
					for (t=0; t<FerriLong[j].Length; t++)
						FerriLong[j][t].GenAxeCambioSup(ddx, LongRebarRules, lstAst[j]);

					ddx *= -1.0;
				}
				//ferri abbassati
				else if (Pilastro.punsezio[j] != Pilastro.punsezio[j-1])
				{
					for (t=0; t<FerriLong[j].Length; t++)
						FerriLong[j][t].GenAxeCambioInf(ddx, LongRebarRules, lstAst[j], asezio[iptsz[j]]);
				}
				else
				{
					for (t=0; t<FerriLong[j].Length; t++)
						FerriLong[j][t].GenAxe(ddx, LongRebarRules, lstAst[j]);

					ddx *= -1.0;
				}
			}//j-loop
		
			//conclusione	//fuori dal ciclo
			for (t=0; t<FerriLong[nAste-1].Length; t++)
				FerriLong[nAste-1][t].GenAxeSomm(ddx, LongRebarRules, lstAst[nAste-1]);

			return true;
		}





		/// <summary>
		/// legge le armature delle travi
		/// </summary>
		/// <param name="elecont"></param>
		/// <param name="dolaste"></param>
		/// <param name="dolnodi"></param>
		/// <param name="TraveContinua"></param>
		/// <param name="ferrilong"></param>
		/// <param name="campistaffe"></param>
		public static bool ReadBeamRebars(TALVIVIK.Elecont1D elecont, 
			TALVIVIK.Aste[] dolaste, TALVIVIK.Nodo[] dolnodi,
			out TrcGeometry   TraveContinua,
			out TrcLongRebar[] ferrilong,
			out ArrayList campistaffe 
			)
		{
			ferrilong = null;
			campistaffe = null;
			TraveContinua = null;

			double[] lstAst =null;
			double[] dAster =null;
			double[] hAster =null;

			//readFile 
			if(!File.Exists(elecont.FileEse))
				return false;

			// Stirrup fields are collected in file order. Each one is stored when the next field
			// index appears.
			campistaffe = new ArrayList();

			int m =0;
			int j =0;
			double d0 =0;
			double d1=0;
			double d2=0;

			//[cst]
			double d3 =0;
			int d4 =0;
			int d5 =0;
			int d7 =0;

			//campi staffe
			int i =0, nAste=0, nFer=0, iasta=0;
			string p;
			double[][][]xzF = null;
			double[][][][]pezsez = null;
			BeamStirrupAssembly staffe;
			bool StaStart=false;

			int nt=0,t, k;

			//read file
			System.IO.StreamReader sr = System.IO.File.OpenText(elecont.FileEse);
			
			try
			{
				do
				{
					p = sr.ReadLine().Trim();

					// "[NumeroAste]" must come before the per-member keys, and "[NroFer]" before
					// the bar keys.
					if(p.Contains("[NumeroAste]"))
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						nAste = Int16.Parse(tokens[0]);

						TraveContinua = new TrcGeometry(nAste);

						lstAst = new double[nAste];//luci delle aste anali MODELLO
						dAster = new double[nAste];
						hAster = new double[nAste]; 
					}
					else if (p.Contains("[nodo3dIni_ast"))  
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						TraveContinua.nodini[j] = Int16.Parse(tokens[0]);
					}
					else if (p.Contains("[PuntSezAsta_ast"))  //asezio---
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						TraveContinua.punsezio[j] = Int16.Parse(tokens[0]);//type index
					}
					else if (p.Contains("[LunghAstaTeo_ast"))  //lunghezza asta
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						j = Int16.Parse(tokens[2]);
						lstAst[j] = Double.Parse(tokens[0]);//lunghezza Teorica 
					}
					else if (p.Contains("[CopriferroLongitudinali]"))
					{
						string[] tk = MyStringUtil.DecodeTRCSubStrings(p);
						TraveContinua.copriflong = Double.Parse(tk[0]);//per disegno
					}
					else if (p.Contains("[CopriferroTrasversali]"))
					{
						string[] tk = MyStringUtil.DecodeTRCSubStrings(p);
						TraveContinua.coprifstaffe = Double.Parse(tk[0]);
					}
					else if(p.Contains("[NroFer]"))
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						nFer = Int16.Parse(tokens[0]);// N FERRI
						// FERRI LONG -----------------------------------
						ferrilong = new TrcLongRebar[nFer];
						for(t=0; t<nFer;t++)
						{
							ferrilong[t] = new TrcLongRebar();
							// Bar positions are numbered from 1.
							ferrilong[t].Pos = t+1;
						}

						xzF = new double[nFer][][];//[NIER][r_nroVer][2]
						m = 0;
					}
					else if(p.Contains("[Diametro_fer"))//FERRI
					{
						string[] tk = MyStringUtil.DecodeTRCSubStrings(p) ;
						m = Int16.Parse(tk[2]);//ferro
						// The bar diameter is passed as an integer.
						ferrilong[m].SetDiam(Int16.Parse(tk[0]));
					}
					else if(p.Contains("[NroBar_fer"))
					{
						string[] tk = MyStringUtil.DecodeTRCSubStrings(p) ;
						m = Int16.Parse(tk[2]);
						ferrilong[m].Numbar = Int16.Parse(tk[0]);
					}
					else if(p.Contains("[NroVer_fer"))//FERRI
					{
						string[] tk = MyStringUtil.DecodeTRCSubStrings(p) ;
						m    = Int16.Parse(tk[2]);
						nt   = Int16.Parse(tk[0]);//numero vertici espliciti dei ferri
						xzF[m] = new double[nt][];
						for (t=0; t<nt; t++)//vertici
						{
							xzF[m][t] = new double[2];
						}
					}
					else if(p.Contains("[Z_fer_ver")) //FERRI
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						m    = Int16.Parse(tokens[2]);//barra
						t = Int16.Parse(tokens[3]);//vertice
						xzF[m][t][0] = Double.Parse(tokens[0]);
					}
					else if(p.Contains("[Y_fer_ver"))//FERRI
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						m    = Int16.Parse(tokens[2]);//barra
						t = Int16.Parse(tokens[3]);//vertice
						xzF[m][t][1] = Double.Parse(tokens[0]);
					}

					// STAFFE 
					else if(p.Contains("[NroCamStaffe_ast"))  //cst
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);

						if (StaStart)
						{
							staffe = new BeamStirrupAssembly(iasta, d0, d1, d2, d4, d3); 
							campistaffe.Add(staffe);
						}
						i = 0;
						// StaStart marks an open stirrup block: its last field is stored by the
						// next block header, the stirrup type count or the first unmatched line.
						StaStart = true;
						iasta = Int16.Parse(tokens[2]);
					}
					//loop over sta
					else if(p.Contains("_ast_cst"))  //cst
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);

				
						// A higher field index means the previous field is complete and is stored
						// with the d-values read so far.
						if(Int16.Parse(tokens[3])>i)
						{
							//memoria of previus campo staffe
							staffe = new BeamStirrupAssembly(iasta, d0, d1, d2, d4, d3); 
							campistaffe.Add(staffe);
							i = Int16.Parse(tokens[3]);
						}
						if (p.Contains("[ProIniCamStaffe_ast_cst")) 
							d0 = Double.Parse(tokens[0]);
						else  if(p.Contains("[ProFinCamStaffe_ast_cst")) 
							d1 = Double.Parse(tokens[0]);
						else  if(p.Contains("[PassoStaffe_ast_cst")) 
							d2 = Double.Parse(tokens[0]);
						else  if(p.Contains("DiametroCamStaffe_ast_cst")) 
							d3 = Double.Parse(tokens[0]);//diamestain
						else if(p.Contains("[PuntTipoStaffa_ast_cst")) 
							d4 = Int16.Parse(tokens[0]);
					}//end cst

					#region [NroPezzi_sti]
					else if(p.Contains("[NroStaffeTipo]"))  //campi staffe
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						// d4 is reset here. Within the stirrup keys it is reused as the type
						// index.
						if (StaStart)
						{
							StaStart = false;
							staffe = new BeamStirrupAssembly(iasta, d0, d1, d2, d4, d3); 
							campistaffe.Add(staffe);
						}
						pezsez = new double[(int)Int16.Parse(tokens[0])][][][];
						d4 = 0;
					}
					else if(p.Contains("[NroPezzi_sti"))//num pezzi     
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						d4 = Int16.Parse(tokens[2]);//assi travata
						pezsez[d4]= new double[(int)Int16.Parse(tokens[0])][][];//NusmeroPezzi
					}
					else if(p.Contains("[NroVer_sti_pez"))//vertici espliciti in i-1  -->coordinate left for us
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						d4 = Int16.Parse(tokens[2]);//travael
						k  = Int16.Parse(tokens[3]);//pezi
						nt = Int16.Parse(tokens[0]);//n vertici
						pezsez[d4][k] = new double[nt][];
						for (t=0; t<nt; t++)
						{
							pezsez[d4][k][t] = new double[2];
						}
					}
					else if(p.Contains("[Z_sti_pez_ver")) 
					{
						string[] tokens = MyStringUtil.DecodeTRCSubStrings(p);
						d4    = Int16.Parse(tokens[2]);//trave
						k    = Int16.Parse(tokens[3]);//pezi
						t = Int16.Parse(tokens[4]);//vertici
						// nt is the vertex count of the last "[NroVer" line read, so vertex lines
						// must follow their own count.
						if (t<nt)
							pezsez[d4][k][t][0] = Double.Parse(tokens[0]);
					}
					else if(p.Contains("[Y_sti_pez_ver"))  
					{
						string[] tk = MyStringUtil.DecodeTRCSubStrings(p);
						d4    = Int16.Parse(tk[2]);//trave
						k    = Int16.Parse(tk[3]);//pezi
						t    = Int16.Parse(tk[4]);//vertici							
						if (t<nt)
							pezsez[d4][k][t][1] = Double.Parse(tk[0]);
					}
					#endregion

					else if (StaStart)
					{
						StaStart = false; //finita la definizione delle staffe
						staffe = new BeamStirrupAssembly(iasta, d0, d1, d2, d4, d3); 
						campistaffe.Add(staffe);//memoria dell'ultima
					}
				}while(!sr.EndOfStream);
			}
			finally{if(sr!=null) sr.Dispose();}

			// read the file to dump important data  END of loop

			//post reading cycle
			d7=0;
			double[][] boia=new double[4][];
			for (int k1=0; k1<4; k1++)
				boia[k1] = new double[3];

			//coordinates mapping
			j=0;
			for (; j<TraveContinua.naste; j++)
			{
				d5 = TraveContinua.nodini[j];
				d7=elecont.IndastaFrom(d5, dolaste, dolnodi);

				if (d7>=0) //swicth to 3D model
				{
					TraveContinua.indasta3D[j] = d7;
					TALVIVIK.Aste asta = elecont.Asta(d7, dolaste);
					asta.SistemaLocale(ref boia[0], ref boia[1], ref boia[2], ref boia[3], true);
					hAster[j] = Math.Sqrt(boia[1][0]*boia[1][0] + boia[1][1]*boia[1][1]);
					dAster[j] = lstAst[j];
					// Member lengths are divided by the horizontal part of the local axis, which
					// turns them into plan abscissas.
					lstAst[j] /= hAster[j];
				}
				else
				{
					// One member missing from the 3D model fails the whole beam.
					return false;
				}
			}//end j

			TraveContinua.CreaAscisse(lstAst);
			TraveContinua.CreaAscissePro(dAster);  

			//staffe
			foreach(BeamStirrupAssembly cst in campistaffe)
			{
				// Field ends on a member other than the first are shifted to that member's start,
				// scaled, then moved to its abscissa.
				if (cst.Indasta>0)
				{
					cst.ProIni -= TraveContinua.lX[cst.Indasta];
					cst.ProFin -= TraveContinua.lX[cst.Indasta];
					cst.ProIni /= hAster[cst.Indasta];
					cst.ProFin /= hAster[cst.Indasta];

					cst.ProIni += TraveContinua.zastaTeo[cst.Indasta];
					cst.ProFin += TraveContinua.zastaTeo[cst.Indasta];
				}
				// The member index is replaced with the 3D index only after it has been used above
				// as a local index.
				cst.Indasta = TraveContinua.indasta3D[cst.Indasta];
			}

			//FERRI LONGITUDINALI ---------------------------------------------------------
			for(m =0; m < nFer; m++) //loop on bars          
				ferrilong[m].GenAxe(xzF[m]);

			if(!TraveContinua.CreaLivelliArmLong(ferrilong)) return false;
			//---------------------------------------------------------

			//STAFFE
			for(m=0; m<campistaffe.Count; m++)
			{
				staffe = (BeamStirrupAssembly)campistaffe[m];
				// Fields whose type pointer is out of range get no axis.
				if((staffe.Puntip>=0)&&(staffe.Puntip<pezsez.Length)) 
					staffe.GenAxe(pezsez[staffe.Puntip]);//tipo2: TRAVI...(SETRA is -1)
			}

			// Indexes are set again after the axes are generated.
			StirrupAssembly.SetIndexes(ref campistaffe);//serve per riferimenti remoti

			//STAFFE
			TraveContinua.SetPhimax(ferrilong, campistaffe);//according to aster orientation and hight of beam


			return true;
		}//end TRAVI
	}
}
