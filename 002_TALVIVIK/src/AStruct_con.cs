/*
 * Models shell elements, triangles or quadrilaterals whose vertices are indices into one shared
 * static coordinate table, and groups of them (Macrogusci) that choose a rule for orienting local
 * z. Gusci.HookMyWorld must run first, because coordinate, thickness and material lookups all read
 * the static tables it sets. A shell's local frame comes from its first three vertices; a group's
 * SetRules then decides whether local z follows a fixed vector or points toward the group's plan
 * centroid, and RifLoc, Zloc and Spessori use that rule. Gusci.Contorno turns a set of shells into
 * closed boundary loops of vertex indices, and SuddListaGus splits shell lists into groups by a
 * pairwise comparison.
 */
using System;
using System.Windows.Forms;
using MyUtils;

namespace TALVIVIK
{
	public class Gusci
	{
		/// <summary>
		/// Vertex indices into coordsglo; three entries for a triangle, four for a quadrilateral,
		/// matching numlat.
		/// </summary>
		protected int[] coords;
		protected int colore;
		protected int tipo;
		protected int numlat;
		public	int nome;
		/// <summary>
		/// Index into spegusci; the shell's thickness and its material are both read through this
		/// entry.
		/// </summary>
		private int punspe;
		private int pundescri;
		public	double       spozloc;	//posiz del piano del guscio rispetto al piano generatore della macro
		/// <summary>
		/// Shared tables filled by HookMyWorld; every instance reads them, so they must be set
		/// before Coords, Spessore or TipoMat is called.
		/// </summary>
		private static Spessore[] spegusci;
		private static LibreriaTipi<Materiale> matgusci;
		private static double[][] coordsglo;

		/// <summary>
		/// Default tolerance used by the StessoPiano overloads that take no tolerance.
		/// </summary>
		private static double tollsameplane = 1.0;
		/// <summary>
		/// Face offsets must differ by strictly less than this for StessoSpessore and
		/// StessoSpessoreNonVert to match.
		/// </summary>
		public static double tollspess=1.0;

		public static void HookMyWorld(double[][] macoor, Spessore[] tipspe, LibreriaTipi<Materiale> tipmat)
		{
			spegusci = tipspe;
			matgusci = tipmat;
			coordsglo = macoor;
		}

		public Gusci(int c1, int c2, int c3, int c4, int nompol, int pspe, double spoz, int pdes, int col, int ptip)
		{
			// A fourth index of -3 marks a triangle; any other value is kept as the fourth vertex.
			if (c4 == -3) 
			{
				coords = new int[3] {c1, c2, c3};
				numlat = 3;
			}
			else
			{
				coords = new int[4] {c1, c2, c3, c4} ;
				numlat = 4;
			}
			colore		=	col;
			nome		=	nompol;
			punspe		=	pspe;
			spozloc		=	spoz;
			tipo		=	ptip;
			pundescri	=	pdes;
		}//Gusci

		/// <summary>
		/// Returns the vertex index at position icor, or -1 when icor is outside 0..numlat-1, so
		/// callers can probe past the last vertex.
		/// </summary>
		public int pcoor(int icor)
		{
			if(icor < 0) return -1;
			if(icor < numlat) return coords[icor];

			return -1;
		}//pcoor
		
		
		/// <summary>
		/// Reference height is the first vertex's z, written to zm even when the test fails; each
		/// other vertex must lie within toll of it.
		/// </summary>
		public bool InPianoOrizz(double toll,ref double zm)
		{
			double[][] cors = Coords();
			zm = cors[0][2];
			for(int i = 1; i < numlat; i++)
			{
				if(Math.Abs(zm - cors[i][2]) > toll)
						return false;
			}
			return true;
		}//InPianoOrizz


		public bool IcorIsMine(int icor)
		{
			for(int i = 0; i < numlat; i++)
				if(icor == coords[i]) return true;
			return false;
		}//IcorIsMine

		
		public int Numlat()	{return numlat;}
		public int Colore()	{return colore;}
		public int TipoMat()		 {return spegusci[punspe].punmat;}
		public string NomeMat()
		{
			int ipun = this.TipoMat();
			return matgusci.schedetipi[ipun].descri;
		}//NomeMat

		public double Spessore() 	 {return spegusci[punspe].spemem;}
		/// <summary>
		/// Each row is cloned so callers can modify the returned points without altering the shared
		/// coordinate table.
		/// </summary>
		public double[][] Coords()
		{
			int ico = 0;
			double[][] co = new double[numlat][];
			for(int i=0; i < numlat; i++)
			{
				ico		= coords[i];
				co[i]	= (double[])coordsglo[ico].Clone();
			}
			return co;
		}//Coords
		
		public double[] P1()	//Restituisce le coord del primo pto del guscio
		{
			int ico		= coords[0];
			return (double[])coordsglo[ico].Clone();
		}
		/// <summary>
		/// Fills a 3x3 plane matrix from the shell's vertices through MyGeomUtil.Punpiano with
		/// tolerance 0.05, reusing the caller's matrix.
		/// </summary>
		public void Piano(ref double[][] punpia)
		{
			double[][] punti;
			
			punti = Coords();
			MyGeomUtil.Punpiano(punti,ref punpia,0.05);
		}

		/// <summary>
		/// Allocates the 3x3 matrix itself and fills it as the ref overload does.
		/// </summary>
		public double[][] Piano()
		{
			double[][]		punpia = MyUtil.IniMat(3,3);
			double[][]		punti;
			
			punti = Coords();
			MyGeomUtil.Punpiano(punti,ref punpia,0.05);			
			return punpia;
		}

		public double[][] Sysloc()
		{
			double[][]	sysloc = MyUtil.IniMat(4,3);
			Sysloc(ref sysloc);			
			return sysloc;
		}
		
		/// <summary>
		/// Builds a 4x3 frame: row 0 is the first vertex as origin, rows 1-3 unit local x, y, z.
		/// The first three vertices are copied into rows 0-2 and handed to Lambda before Locglo
		/// overwrites rows 1-3, so that order must stay. Each local unit vector is mapped to a
		/// global point through the inverted rotation, then the origin is subtracted and the result
		/// normalized. sysloc needs at least four rows of length 3.
		/// </summary>
		public void Sysloc(ref double[][] sysloc)
		{
			double[][]	matrot,matroti,punti;
			int i,j;

			punti = Coords();
			matrot  = new double[3][];
			matroti = new double[3][];

			for(i=0;i<3;i++)
			{
				for(j=0;j<3;j++)
					sysloc[i][j] = punti[i][j];
				matrot[i]  = new double[3];
				matroti[i] = new double[3];
			}
			MyGeomUtil.Lambda(sysloc[0],sysloc[1],sysloc[2],ref matrot);
			MyGeomUtil.Invmat(matrot,ref matroti);
			double[] dloc = new double[3] {1,0,0};
			MyGeomUtil.Locglo(dloc,ref sysloc[1],sysloc[0],matroti);
			dloc[0]=0; dloc[1]=1;dloc[2]=0;MyGeomUtil.Locglo(dloc,ref sysloc[2],sysloc[0],matroti);
			dloc[0]=0; dloc[1]=0;dloc[2]=1;MyGeomUtil.Locglo(dloc,ref sysloc[3],sysloc[0],matroti);
			for(i=0;i<3;i++)
			{
				for(j=0;j<3;j++)
					sysloc[i+1][j]-=sysloc[0][j];
				MyGeomUtil.Normalizza(ref sysloc[i+1]);
			}
		}//Sysloc

		
		
		
		/// <summary>
		/// Signed distances of the upper and lower faces from the vertex plane, measured along
		/// Zdir. Example: thickness 20 and spozloc 5 give +15/-5 when local z agrees with Zdir,
		/// +5/-15 otherwise; a zero dot product takes the second branch.
		/// </summary>
		public void Spessori(double[] Zdir,
			ref double spepiu, ref double spemeno)
		{
			double diag  = this.Spessore();
			double[][] sysloc = Sysloc();
			if(MyGeomUtil.ProdScal(sysloc[3],Zdir) > 0.0)
			{
				spepiu  =  0.5 * diag + spozloc;
				spemeno = -0.5 * diag + spozloc;
			}
			else
			{
				spepiu  =  0.5 * diag - spozloc;
				spemeno = -0.5 * diag - spozloc;
			}
		}//Spessori


		public bool StessoMat(Gusci altrogus)
		{
			if(this.TipoMat() != altrogus.TipoMat())	return false;
			return true;
		}//StessoMat

		
	
		
		/// <summary>
		/// Only this shell's plane is used, so the test is not symmetric: a.StessoPiano(b) checks
		/// b's vertices against a's plane.
		/// </summary>
		public bool StessoPiano(Gusci altrogus, double toll)
		{
			double[][]		piano = new double[3][];
			int i;
			for(i=0;i<3;i++)
				piano[i] = new double[3];
			this.Piano(ref piano);
			double[][] puntialtro  = altrogus.Coords();
			for(i=0;i<altrogus.Numlat();i++)
			{
				if(Math.Abs(MyGeomUtil.DistanzaPuntoPiano(puntialtro[i],piano)) > toll)
					return false;
			}
			return true;
		}//StessoPiano
		public bool StessoPiano(Gusci altrogus){return this.StessoPiano(altrogus,Gusci.tollsameplane);}

		public static bool StessoMat(Gusci guscio1, Gusci guscio2)
		{
			if(guscio1.TipoMat() != guscio2.TipoMat())	return false;
			return true;
		}//StessoMat

		public static bool StessoPiano(Gusci guscio1, Gusci guscio2)
		{
			return guscio1.StessoPiano(guscio2,tollsameplane);
		}//StessoPiano

		/// <summary>
		/// Ignores this and compares the two given shells with faces measured along global Z; both
		/// face offsets must differ by less than tollspess.
		/// </summary>
		public bool StessoSpessoreNonVert(Gusci guscio1, Gusci guscio2) 
		{
			double[] Zdir = new double[3];
			Zdir[2] = 1;
			double spg1piu = 0, spg1men = 0, spg2piu = 0, spg2men = 0;
			guscio1.Spessori(Zdir,ref spg1piu,ref spg1men);
			guscio2.Spessori(Zdir,ref spg2piu,ref spg2men);
			if(Math.Abs(spg1piu - spg2piu) < Gusci.tollspess &&  Math.Abs(spg1men - spg2men) < Gusci.tollspess) return true;
			return false;
		}
		public bool StessoSpessoreNonVert(Gusci altrogus)
		{
			return StessoSpessoreNonVert(this,altrogus);
		}

		/// <summary>
		/// Returns the first group whose ShellList holds a shell with the same nome, or null when
		/// none does.
		/// </summary>
		public Macrogusci Macroguscio(Macrogusci[] macroele)
		{
			foreach(Macrogusci icani in macroele)
				if(icani.MioGuscio(this.nome)) return icani;
			return null;
		}//Macroguscio
		
		/// <summary>
		/// Produces closed outlines of the union of the shells as loops of vertex indices: edges
		/// are collected, split where another edge's endpoint lies on them, edges shared by two
		/// shells are dropped, the rest are chained into loops, and loops passing twice through a
		/// vertex are cut in two.
		/// </summary>
		public static void Contorno(System.Collections.ArrayList elegusci,out int[][] polig)
		{
			int i=0, j;
			int N=4*elegusci.Count;
				
			System.Collections.ArrayList segmenti = new System.Collections.ArrayList();
			int[] seg;
			// Each shell contributes numlat edges; the modulo closes the polygon, e.g. a
			// triangle's third edge is (v2, v0).
			foreach(Gusci g in elegusci)
			{	i=0;
				for(;i<g.Numlat();i++)
				{
					seg = new int[2];
					seg[0] = g.pcoor(i);
					seg[1] = g.pcoor((i+1)%g.Numlat());
					segmenti.Add(seg);
				} //for
			}//for
			punto_segmento stat = punto_segmento.fuori;
			bool trovato = false;
			i=0;
			// An edge with another edge's endpoint inside it (tolerance 0.1) is replaced by two
			// halves at that point. RemoveAt shifts the next edge into slot i, and i-- with the
			// following i++ makes the loop examine it; the halves, appended at the end, are
			// examined later, so splitting repeats until no such junction remains.
			while(i<segmenti.Count)
			{
				int[] seg1 = (int[])(segmenti[i]);
				trovato = false;
				for(j=0;j<segmenti.Count && !trovato;j++)
				{
					if(j != i)
					{
						int[]seg2 = (int[])(segmenti[j]);
						for(int k=0;k<2 && !trovato;k++)
						{
							stat = MyGeomUtil.PuntoInSegmento(coordsglo[seg1[0]],coordsglo[seg1[1]],coordsglo[seg2[k]],0.1);
							if(stat == punto_segmento.intersegmento)
							{
								segmenti.RemoveAt(i);
								int[] seg3 = new int[2];
								seg3[0] = seg1[0]; seg3[1] = seg2[k];
								int[] seg4 = new int[2];
								seg4[0] = seg2[k]; seg4[1] = seg1[1];
								segmenti.Add(seg3);
								segmenti.Add(seg4);
								

								i--;
								trovato = true;
							}//if
						}//for k
					}//if
				}//for j
				i++;
			}//for i
            
			N=segmenti.Count;
			int[][]nuovi = new int[N][];
			for(i=0;i<N;i++)
				nuovi[i] = (int[])segmenti[i];
			int count = N;
			bool[] trovo = new bool[N];
			for(i=0;i<N;i++)
				trovo[i] = false;
			// Edges present twice in either direction are interior and marked as used; e.g. two
			// squares sharing (2,3) and (3,2) leave count = 8 - 2 = 6 outline edges.
			for(i=0;i<N;i++)
			{
				for(j=i+1;j<N;j++)
				{
					if((nuovi[i][0] == nuovi[j][0] && nuovi[i][1] == nuovi[j][1]) || (nuovi[i][1] == nuovi[j][0] && nuovi[i][0] == nuovi[j][1]))
					{
						trovo[i] = true;
						trovo[j] = true;
						count-=2;
					}
				}
			}//cancello i due doppi
			System.Collections.ArrayList bordi = new System.Collections.ArrayList();
			int rimasti = count;
			int nlist, ic2;
			int[] listati;
			bool chiuso;
			// Each pass starts at the first unmarked edge's first vertex and walks: an unmarked
			// edge touching the current vertex ic2 is marked and its other end becomes ic2, until
			// an edge leads back to the start vertex and the loop is stored. Passes repeat until
			// every edge is marked.
			do{
				nlist = 0;
				ic2 = -1;
				listati = new int[rimasti];
				for(i=0;i<N;i++)
				{	
					if(trovo[i]==false)
					{
						ic2 = listati[0] = nuovi[i][0];
						nlist = 1;
						break;
					}
				}
				chiuso = false;
				for(j=0;j<count && !chiuso;j++)
				{
					for(i=0;i<N && !chiuso;i++)
					{
						if(trovo[i] == false)
						{
							for(int k=0;k<2;k++)
							{
								if(nuovi[i][k] == ic2)
								{
									trovo[i] = true;
									// The closing edge is marked but its far end, the start
									// vertex, is not appended again, so a loop lists its start
									// vertex once.
									if(nuovi[i][1-k] == listati[0])
									{
										chiuso = true;
										int[] bordo = new int[nlist];
										for(int z=0;z<nlist;z++)
											bordo[z] = listati[z];
										bordi.Add(bordo);
										break;
									}
									ic2 = listati[nlist] = nuovi[i][1-k];
									nlist++;
									break;
								}
							}
						}
					}//isegmento
				}//j
				rimasti = 0;
				for(i=0;i<N;i++)
				{
					if(trovo[i]==false) rimasti++;
				}
			}while(rimasti > 0);//DO

			// A loop repeating a vertex at positions j<k is split into j..k-1 and k..end followed
			// by 0..j-1; i-- makes the loop re-examine slot i, now holding the next stored loop,
			// and the two new pieces are checked when reached at the end.
			i=0;
			for(;i<bordi.Count;i++)
			{
				int[] stragusc = (int[])bordi[i];
				bool trovatoprimo = true;
				for(j=0;j<stragusc.Length && trovatoprimo != false;j++)
					for(int k=j+1;k<stragusc.Length && trovatoprimo != false;k++)
						if(stragusc[j]==stragusc[k])
						{
							int[] bor1 = new int[(k-j)];
							int inbor = 0;
							for(int z=j;z<k;z++)
								bor1[inbor++] = stragusc[z];
							int[] bor2 = new int[stragusc.Length - bor1.Length];
							int inbor2 = 0;
							for(int z=k;z<stragusc.Length;z++)
								bor2[inbor2++] = stragusc[z];
							for(int z=0;z<j;z++)
								bor2[inbor2++] = stragusc[z];
							bordi.RemoveAt(i);
							bordi.Add(bor2);
							bordi.Add(bor1);
							i--;
							trovatoprimo = false;
						}//if
			}//for i
			
			int num = bordi.Count;
			polig = new int[num][];
			i=0; 
			for(;i<num;i++)
			{
				int[] intworld = (int[])bordi[i];
				polig[i] = new int[intworld.Length];
				intworld.CopyTo(polig[i],0);
			}//for i

		}//Contorno
	}//Gusci

	//==========================================================================================
	
	public class Macrogusci : Macroele {

		/// <summary>
		/// Pairwise test used by SuddListaGus to decide whether two shells go in the same list.
		/// </summary>
		public delegate bool Confronto(Gusci guscio1, Gusci guscio2);

		private int			nomeID;
		private string		descri;
		private double[][]	sysrif;	//sistema di rif globale	
		public System.Collections.ArrayList ShellList;
		public tipelbid			tipo;
		/// <summary>
		/// Either tipzglo.vett, with perzloc a direction, or tipzglo.centro, with perzloc a plan
		/// point; set by SetRules, which must run before RifLoc, Zloc or Spessori.
		/// </summary>
		public tipzglo			legge_asseZ;	//>> da settare
		public double[]			perzloc;		//perpendicolare all'elemento in direzione 0horiz
	
		/// <summary>
		/// The rows of sys are copied, so later changes to the caller's array do not reach sysrif.
		/// </summary>
		public Macrogusci(int nome, string des, double[][] sys) : base(tipelco.macroguscio, nome, des)
		{
			nomeID = nome;
			descri = des;
			sysrif = new double[3][];
			for(int i = 0; i < 3; i++)
			{
				sysrif[i] = new double[3];
				for(int j=0;j<3;j++)
					sysrif[i][j] = sys[i][j];
			}
			ShellList = new System.Collections.ArrayList();
		}//Macrogusci

		/// <summary>
		/// Adds every shell of elegusci with that nome; a name present twice adds both.
		/// </summary>
		public void AddShell(int gusname, Gusci[] elegusci)
		{
			foreach(Gusci iele in elegusci)
				if(iele.nome==gusname) this.ShellList.Add(iele);
		}//AddShell


		public bool MioGuscio(int gusname)
		{
			foreach(Gusci iele in ShellList)
				if(iele.nome == gusname) return true;
			return false;
		}//MioGuscio


		/// <summary>
		/// Walls, as judged by Vert(10), get the vertical vector (0,0,1). For slabs a least-squares
		/// line y = A1 + B1·x is fitted through all plan vertices (shared vertices count once per
		/// shell), and the RMS distance of the vertices from it is compared with twice the mean
		/// edge length.
		/// </summary>
		public void SetRules()
		{

			if (this.Vert(10)) tipo=tipelbid.Wall;
			else tipo = tipelbid.Slab;
			if(tipo == tipelbid.Wall)
			{
				legge_asseZ = tipzglo.vett;
                perzloc = new double[3] {0,0,1};
				return;
			}

			double tolll = 2.0;
			int numelem = 0;
			int nlat=0;
			double migl, maxx,minx;
			double Sx,Sy,Sx2,Sxy,A1,B1;
			Sx=Sy=Sx2=Sxy=0;
			migl = 0;
			// maxx starts high and keeps the smallest x, minx starts low and keeps the largest, so
			// PL1 lies at the smallest x and PL2 at the largest.
			maxx=1e20;minx=-1e20;
			foreach(Gusci igus in ShellList)
			{
				nlat = igus.Numlat();
				double[][] cord = igus.Coords();
				for(int ilat = 0;ilat < nlat;ilat++)
				{
					if(cord[ilat][0] < maxx) maxx = cord[ilat][0];
					if(cord[ilat][0] > minx) minx = cord[ilat][0];
					Sx+=cord[ilat][0];
					Sy+=cord[ilat][1];
					Sx2+=(cord[ilat][0]*cord[ilat][0]);
					Sxy+=(cord[ilat][0]*cord[ilat][1]);
					migl+=MyGeomUtil.Distanza(cord[ilat],cord[(ilat+1)%nlat]);
					numelem++;
				}//for ilat
            }//foreach

            migl/=numelem;
			A1 = (Sx2*Sy - Sx*Sxy)/(numelem*Sx2-Sx*Sx);
			B1 = (numelem*Sxy-Sx*Sy)/(numelem*Sx2-Sx*Sx);
			double[] PL1 = new double[2] {maxx,A1+B1*maxx};
			double[] PL2 = new double[2] {minx,A1+B1*minx};
			double[] Pint = new double[2];
			double dNorm = 0; double sum=0;
			
			foreach(Gusci igus in ShellList)
			{
				nlat = igus.Numlat();
				double[][] cord = igus.Coords();
				for(int ilat = 0;ilat < nlat;ilat++)
				{
					Pint[0] = cord[ilat][0];
					Pint[1] = cord[ilat][1];
					dNorm = MyGeomUtil.DistPuntoRetta(Pint,PL1,PL2);
					sum+= dNorm*dNorm;
				}//for ilat
			}
			sum = Math.Sqrt(sum/numelem);

			// Example: mean edge 3 and RMS 7 exceed 2 × 3, so the slab counts as spread in plan
			// and z aims at the plan centroid of all vertices (perzloc z stays 0); a narrow strip
			// takes the vector rule instead.
			if(sum > tolll*migl) 
			{
				legge_asseZ = tipzglo.centro;
                perzloc = new double[3];
				foreach(Gusci igus in ShellList)
				{
					nlat	 =	igus.Numlat();
					double[][] cord = igus.Coords();
					for(int ilat = 0;ilat < nlat;ilat++)
						for(int j=0;j<2;j++)
							perzloc[j] += cord[ilat][j];
				}//foreach
				for(int j=0;j<2;j++)
					perzloc[j] /= (double)numelem;
			}//if
			else
			{
				legge_asseZ = tipzglo.vett;// E' meglio prendere la dir globale
				double[] verxy = new double[2];
				MyGeomUtil.Versore(PL1,PL2,ref verxy);
				// (vy, -vx) is the plan direction rotated by a right angle, perpendicular to the
				// fitted line.
				perzloc = new double[3] {verxy[1],-verxy[0],0};//PERPENDICOLARE IN PIANO
			}
		}//SetRules

		/// <summary>
		/// Starts from the shell frame of Sysloc; in centre mode dir is the horizontal vector from
		/// the shell's first vertex toward the centroid.
		/// </summary>
		public double[][] RifLoc(Gusci guscio)
		{
			double[][] sysloc = guscio.Sysloc();
			double[] dir = new double[3];
			int i;
			if(this.legge_asseZ == tipzglo.vett)
				for(i=0;i<3;i++) dir[i] = this.perzloc[i];
			else
			{
				for(i=0;i<2;i++) dir[i] = this.perzloc[i]-sysloc[0][i];
				MyGeomUtil.Normalizza(ref dir);
			}
			// When the shell normal points against dir (in centre mode the plan direction toward the
			// centroid), local y and z are both negated, which keeps the frame right-handed and leaves
			// local x unchanged.
			if(MyGeomUtil.ProdScal(sysloc[3],dir) < 0)//puntano a sud
			{
				for(i=0;i<3;i++) 
				{
					sysloc[2][i] = -sysloc[2][i];//per Osi inverte sempre le 2 ortogonali all'ascissa
					sysloc[3][i] = -sysloc[3][i];
				}
			}				
			return sysloc;
		}//RifLoc

		/// <summary>
		/// For a group horizontal within 0.1 the frame is the global axes placed at the first
		/// vertex, otherwise RifLoc. The Spessori arguments are swapped by name: pp receives the
		/// lower face offset, so the origin moves to the lower face; e.g. thickness 20, spozloc 0
		/// and shell normal agreeing with frame z shift it by -10 along z.
		/// </summary>
		public double[][] RifLocZinf(Gusci guscio)
		{
			double[][] sysloc;

			double mum = 0;
			if(this.Horizontal(0.1,ref mum))
			{
				sysloc = new double[4][];
				sysloc[0] = guscio.P1();//rif loc centrato nel primo vertice
				sysloc[1] = new double[3] {1,0,0};
				sysloc[2] = new double[3] {0,1,0};
				sysloc[3] = new double[3] {0,0,1};
			}
			else
				sysloc = RifLoc(guscio);
			double pm = 0, pp = 0;
			guscio.Spessori(sysloc[3],ref pm,ref pp);
				for(int i=0;i<3;i++) 
					sysloc[0][i]+= pp*sysloc[3][i];
			return sysloc;
		}//RifLocZinf

		/// <summary>Frame of the group: that of its first shell, with the group's rule for local z.</summary>
		public double[][] Sysloc()
		{
			return RifLoc(eleguscio(0));
		}

		public int GetID()		{return nomeID;}
		public string GetDescri()			{return descri;}
		public int Numgusci() 	{return this.ShellList.Count;}
		/// <summary>
		/// Returns null for an index outside the list instead of throwing.
		/// </summary>
		public Gusci eleguscio(int i)
		{
			if(i>= 0 && i < ShellList.Count) return (Gusci)ShellList[i];
			return null;
		}//gusci
		/// <summary>
		/// The group's colour is its first shell's colour.
		/// </summary>
		public int Colore()
		{
			return eleguscio(0).Colore();
		}//Colore

	
		/// <summary>
		/// zm is the mean z over all vertices, a vertex shared by two shells counted twice; each
		/// vertex must lie within toll of that mean, and zm is returned even when the test fails.
		/// </summary>
		public bool Horizontal(double toll,ref double zm)
		{
			zm = 0;
			int numpti = 0;
			foreach(Gusci iele in ShellList)
			{
				double[][] cord = iele.Coords();
				int i=0;
				for(;i<iele.Numlat();i++)
					zm = zm + cord[i][2];
				numpti+=iele.Numlat();
			}//foreach
			 zm = zm/numpti;
			
			foreach(Gusci iele in ShellList)
			{
				double[][] cord = iele.Coords();
				int i=0;
				for(;i<iele.Numlat();i++)

					if(Math.Abs(cord[i][2]-zm) > toll) 
						return false;
			}//foreach
			return true;
		}//Horiz
		
		/// <summary>
		/// A shell passes when its plane normal has |z| below 0.01 or MyGeomUtil.PianoVertic
		/// accepts the plane with toll; one failing shell makes the group non-vertical, and a group
		/// with no shells counts as vertical.
		/// </summary>
		public bool Vert(double toll)
		{
			double[][] piano = MyUtil.IniMat(3,3);
			double[] versor = new double[3];
			
				foreach(Gusci iele in ShellList)
				{
				iele.Piano(ref piano);
					MyGeomUtil.VersNormPiano(piano,ref versor);
					if(!(Math.Abs(versor[2]) < 0.01) && !MyGeomUtil.PianoVertic(piano[0],piano[1],piano[2],toll)) return false;
				}//foreach
			return true;
		}//Vert
		
		public double[] Zloc(Gusci guscio)
		{
			double[][]		sysloc = this.RifLoc(guscio);
			return			sysloc[3];
		}//Zloc

		/// <summary>
		/// In vector mode the group direction is returned; in centre mode only triangolo[0] is
		/// used, since the while loop breaks on its first pass, and the plan direction toward the
		/// centroid is taken only when that vertex is more than 1.0 from perzloc.
		/// </summary>
		public double[] Zloc(double[][] triangolo)
		{
			int i=0;
			double[] dir = new double[3];
			if(this.legge_asseZ == tipzglo.vett)
				for(i=0;i<3;i++) dir[i] = this.perzloc[i];
			else
			{
				i=0;
				while(i<3)
				{
					if(MyGeomUtil.Distanza(triangolo[i],perzloc) > 1.0)
						for(int j=0;j<2;j++) dir[j] = this.perzloc[j]-triangolo[i][j];
					MyGeomUtil.Normalizza(ref dir);
					break;
				}
			}
			return dir;
		}//Zloc

		/// <summary>
		/// Faces of the shell at gusindex, measured along the z that RifLoc gives it in this group.
		/// </summary>
		public void Spessori(int gusindex,ref double spepiu, ref double spemeno)
		{
			Gusci geleg = (Gusci)ShellList[gusindex];
			geleg.Spessori(this.Zloc(geleg),ref spepiu,ref spemeno);
		}//Spessori

		/// <summary>
		/// Both face offsets must differ by less than tollspess; each shell is measured along its
		/// own z from this group's rule.
		/// </summary>
		public bool StessoSpessore(Gusci guscio1, Gusci guscio2)
		{
			double spepgus1=0, spemgus1=0, spepgus2=0, spemgus2=0;
			guscio1.Spessori(this.Zloc(guscio1),ref spepgus1,ref spemgus1);
			guscio2.Spessori(this.Zloc(guscio2),ref spepgus2,ref spemgus2);
			if(Math.Abs(spepgus1 - spepgus2) < Gusci.tollspess &&  Math.Abs(spemgus1 - spemgus2) < Gusci.tollspess) return true;
			return false;
		}//StessoSpessore

		/// <summary>
		/// Every shell is compared with the first only, not each pair.
		/// </summary>
		public bool StessoSpessore(System.Collections.ArrayList gusci)
		{
			Gusci guscio = (Gusci)gusci[0];
			int i=1;
			for(;i<gusci.Count;i++)
				if(!StessoSpessore(guscio,(Gusci)gusci[i])) return false;
			return true;
		}//StessoSpessore

		public bool StessoSpessoreEPiano(Gusci guscio1, Gusci guscio2)
		{
			if(!StessoSpessore(guscio1,guscio2)) return false;
			if(!Gusci.StessoPiano(guscio1,guscio2)) return false;
			return true;
		}//StessoSpessoreEPiano

		/// <summary>
		/// Seed is the first unclassified shell; every other shell for which Criteria(seed, other)
		/// holds joins its list, already classified ones included, so a shell can appear in more
		/// than one list and grouping is relative to the seed, not transitive. The next seed index
		/// comes back through iniziale from MyUtil.FindFirstValue. Criterio must be a Confronto, or
		/// the cast throws InvalidCastException.
		/// </summary>
		public static int SuddListaGus(System.Collections.ArrayList elelist, out System.Collections.ArrayList Elenchi, Delegate Criterio)
		{
			Confronto	Criteria = (Confronto) Criterio;
			Elenchi			 = new System.Collections.ArrayList();

			int nel = elelist.Count;
			// 0 presente 1 classificato
			bool[] Presente = MyUtil.IniVett(nel,false);
			int iniziale = 0;
			do{
				System.Collections.ArrayList elenco = new System.Collections.ArrayList();
				Gusci ele1 = (Gusci)elelist[iniziale];
				elenco.Add(ele1);
				Presente[iniziale] = true;
				// MI CARICO TUTTI GLI ELEMENTI DELLA STESSA LISTA
				for(int i2=0;i2<elelist.Count;i2++)
				{
					if(i2 == iniziale) continue;
					Gusci ele2 = (Gusci)elelist[i2];
					if(!Criteria(ele1,ele2)) continue;
					elenco.Add(ele2);
					Presente[i2] = true;
					
				}
				Elenchi.Add(elenco);
			} while (MyUtil.FindFirstValue(false,Presente,ref iniziale));
			return Elenchi.Count;	
		}//SuddListaGus

		public static int SuddPerMat(System.Collections.ArrayList elelist, out System.Collections.ArrayList Elenchi)
		{return SuddListaGus(elelist,out Elenchi,new Confronto(Gusci.StessoMat));}
		
		public static int SuddPerPiano(System.Collections.ArrayList elelist, out System.Collections.ArrayList Elenchi)
		{ return SuddListaGus(elelist,out Elenchi,new Confronto(Gusci.StessoPiano));}
		
		/// <summary>
		/// Instance method because the thickness test depends on this group's z rule.
		/// </summary>
		public int SuddPerSpessore(System.Collections.ArrayList elelist, out System.Collections.ArrayList Elenchi)
		{  return SuddListaGus(elelist,out Elenchi,new Confronto(this.StessoSpessore));}
		
		public int SuddPerSpessoreEPiano(System.Collections.ArrayList elelist, out System.Collections.ArrayList Elenchi)
		{ return SuddListaGus(elelist,out Elenchi,new Confronto(this.StessoSpessoreEPiano));}
			
		
	}//Class
}//NameSpace
