using System;

namespace IFC
{
	public class ElbidArmRules
	{
		private static double coprifer_inf; /// copriferro minimo esterno staffe
		private static double coprifer_sup; /// copriferro minimo interno staffe			
		public ElbidArmRules(string cartlav)
		{
			// These are the defaults used when EB_param.txt is missing. The values are static, so
			// every new instance overwrites them for all users of the class.
			coprifer_inf = coprifer_sup = 3; 
			
			// leggi i coprif da EB_param
			if (System.IO.File.Exists(cartlav+"\\EB_param.txt"))
			{
				string linea_letta = null;
				// è il 16mo rigo e il 17mo del file...
							
		    	using (System.IO.StreamReader coproferro = System.IO.File.OpenText(cartlav+"\\EB_param.txt"))
		    	{
		    		// The lower cover is read from line 16 of the file and the upper cover from
		    		// line 17. A shorter file leaves a null line, and double.Parse then throws.
		    		for (int i=0; i<16;i++)
		    			linea_letta = coproferro.ReadLine();
		    		coprifer_inf = double.Parse(linea_letta);
		    		linea_letta = coproferro.ReadLine();
		    		coprifer_sup = double.Parse(linea_letta);
		    	}							
			}
		}
		public static double Coprif_sup {get{return coprifer_sup;}}
        public static double Coprif_inf {get{return coprifer_inf;}}
	}
	
	
	/// <summary>
	/// Regole sulle armature dei pilastri
	/// </summary>
	public class ColumnArmRules
	{
		// i parametri che determinano le percentuali di arrotondamento per le staffe
		private static double lorfondaz_phi;
		private static double lorfondaz_cm;
		
		private static double lripr_phi;
		private static double lripr_cm;
		

		private static double lorsomm_phi;
		private static double lorsomm_cm;
		
		private static double larrot;
		
		private static double linfcambio_phi;
		private static double linfcambio_cm;
		
		private static double lorcambio_phi;
		private static double lorcambio_cm;
		
		private static double copriflong; // copriferro longitudinale
		
		public ColumnArmRules(string dolpath)
		{	
			// These are the defaults. Any [VuteD line in PI_parame.tx1 whose third field matches a
			// code below replaces the value with its first field. Unknown codes are ignored.
			copriflong = 3.5;// valore default
			// valore di default
			lorfondaz_cm = 50;
			lorfondaz_phi = 40;
			lripr_phi = 60;
			lripr_cm = 80;
			lorsomm_phi = 40;
			lorsomm_cm = 50;
			linfcambio_phi = 60;
			linfcambio_cm = 50;
			lorcambio_phi = 60;
			lorcambio_cm = 50;
			larrot=10;
			
			
			string linea_letta=null;
			
			// leggi i parametri del pi_parame, es: "0.0000   0.0000   <*******215" 
			// [VuteD40  0    215 7]
			// [VuteD50  0    216 8]
			using (System.IO.StreamReader pi_parame = System.IO.File.OpenText(dolpath+"\\custom\\PI_parame.tx1"))
			{
				int cod_par_quotatura;
				do
				{
					// The file must exist and contain at least one line. The loop reads one line
					// before checking for end of stream, so an empty file passes a null line to
					// Contains.
					linea_letta = pi_parame.ReadLine();
					if (linea_letta.Contains("[VuteD"))
			    	{
						var quop = MyUtils.MyStringUtil.DecodeTRCSubStrings(linea_letta);
						cod_par_quotatura = short.Parse(quop[2]);
						switch (cod_par_quotatura)
						{
							case 24:
								copriflong = double.Parse(quop[0]);
								break;
							case 27:
								lorfondaz_cm = double.Parse(quop[0]);
								break;
							case 28:
								lorfondaz_phi = double.Parse(quop[0]);
							 	break;
							case 29:
							 	lripr_cm = double.Parse(quop[0]);
							 	break;
							case 30:
								lripr_phi = double.Parse(quop[0]);
							 	break;
							case 31:
							 	lorsomm_cm = double.Parse(quop[0]);
							 	break; 
							case 32:
							 	lorsomm_phi = double.Parse(quop[0]);
							 	break; 
							case 34:
							 	larrot = double.Parse(quop[0]);
							 	break; 
							case 38:
							 	linfcambio_cm = double.Parse(quop[0]);
							 	break; 
							case 39:
							 	linfcambio_phi = double.Parse(quop[0]);
							 	break; 
							case 40:
							 	lorcambio_cm = double.Parse(quop[0]);
						        break;
							case 41:
							 	lorcambio_phi = double.Parse(quop[0]);
						 	break;
						 } //switch
				    }
				} while (!pi_parame.EndOfStream);
			} // using (System.IO.StreamReader
		} // public ColumnArmRules
		public double Arroto(double lunferro)
		{
			// Rounds up to the next multiple of larrot; subtracting 1 keeps a length already on a
			// step in place. With larrot=10: 120 stays 120, 121 becomes 130. Lengths at or below 1
			// all give one step.
			int intero= (int)((lunferro-1)/larrot);
			return ((intero+1)*larrot);
		}
		// restituisce lunferro arrotondato
		public double LunVertArroto(double lunasta,double dia)
		{
			// The lap length is the larger of a fixed length and a multiple of the diameter. For
			// example, with the defaults and dia=1.6, max(80, 60*1.6=96) gives 96.
			double lripre =Math.Max(lripr_cm,lripr_phi * dia);
			
			return Arroto(lunasta+lripre);
		}
		// restituisce lunferro arrotondato
		public double LunFondArroto(double lunasta,double dia,double hsezinf,
		                            ref double lorizz, ref double lvertinf)
		{
			// Normale alla faccia: lorizz
			lorizz = Math.Max(lorfondaz_cm,lorfondaz_phi * dia);
			
			// Parallela alla faccia: lunvert
			// parti da lunferro in faccia : 
			lvertinf = hsezinf - copriflong;

			double lripre =Math.Max(lripr_cm,lripr_phi * dia);
		
			return Arroto(lorizz+lvertinf+lripre);
		}
		
		public double LinfCambioArroto(double lunasta,double dia,double hsez,ref double linf)
		{
			linf = Math.Max(linfcambio_cm,linfcambio_phi * dia)+hsez;
			
			double lripre =Math.Max(lripr_cm,lripr_phi * dia);
			
			return Arroto(lripre+linf);
		}
		public double LorCambioArroto(double lunasta,double dia,ref double lor)
		{
			lor = Math.Max(lorcambio_cm,lorcambio_phi*dia);
			// The full bar is rounded first, and lor then takes up the extra rounding. For
			// example, with lunasta=300, lor=50 and cover 3.5: Arroto(346.5)=350, so lor becomes
			// 53.5.
			double lar=Arroto(lunasta+lor-copriflong);
			lor = lar -(lunasta-copriflong);
			return lar;
		}
		
		public double LunSommArroto(double lunasta,double dia,ref double lor)
		{
			lor = Math.Max(lorsomm_cm,lorsomm_phi*dia);
			double lar=Arroto(lunasta+lor-copriflong);
			lor = lar -(lunasta-copriflong);
			return lar;
		}
	}// class ColumnArmRules
	
	
	public class StirrupAssembly :DolmenRebar
	{
		protected double passo; // passo delle staffe
		protected int ia; // numero di rebarType, cioè di tipi di armatura
		protected int puntip; // quale tipo avrà la tavola
		protected int index; // quale pezzo per applicare la tavola
		
		// dati essenziali per mappare ---------------------
		protected double[][][] axe; // triple {x,z,y} degli assi dei pezzi, un pezzo per riga
		//--------------------------------------------------
	
		public StirrupAssembly(int indasta,double deltx,int tipo,double dia):base(dia)
		{
			ia = indasta;
			passo = deltx;
			puntip = tipo;
			index = 0;
			axe = null;
		}

		public double Passo {get{return passo;}set{passo = value;}}
		public int Puntip {get{return puntip;}set{puntip = value;}}
		public int Indasta {get{return ia;}set{ia = value;}}

		public double[][][] Axe {get { return axe;}}
		
		// ritorna la lettera relativa al puntipo
		public char Tipo {get {return ((char)('A'+index));}}
		public static void SetIndexes(ref System.Collections.ArrayList campistaffa)
		{
			StirrupAssembly rt;
			for (int i=0;i<campistaffa.Count;i++)
			{
				rt = (StirrupAssembly)campistaffa[i];
				// The letter from Tipo follows puntip only after this has run; until then index
				// stays 0 and Tipo is 'A'.
				rt.index = rt.puntip;
			}
		}
	}
	
	public class ColumnStirrupAssembly : StirrupAssembly
	{
		private int nrip;
		private double xini;
		private double deltax;
		
		// armatura a zigzag, axe definisce l'ascissa lungo l'asse della trave
		public void GenAxe(tiposezpil tiposez,double[][][] ZYarm,tipopezzostaffa[] tipopezzo)
		{
			var azy = new double[ZYarm.Length][][];

			// The tie kind decides the bend factor: base pieces use DolmenRebar.moltracc, every
			// other piece uses 2.5.
			double moltr = DolmenRebar.moltracc;
			for (int i=0;i<ZYarm.Length;i++)
			{
				if (tipopezzo[i]==tipopezzostaffa.@base)
					moltr = DolmenRebar.moltracc;
				else
					moltr = 2.5;
					
				ExpandArm3D(ZYarm[i],out azy[i],moltr);
				
			}
				
			// azy contiene le coord originali e quelle di sbarco (tratti variabili)
			// bisogna spostare le moiette semmai sono intersecanti è problematico			
			if (ZYarm.Length >1)
			{
				double dst = diabar;
				int km=0;
				// Group 0 means a base piece, left in place. Each group k is moved k*diabar along
				// the third coordinate, so ties in different groups do not overlap.
				var km_i = new int[ZYarm.Length]; // indice di gruppo di moiette intersecanti. 0 indica non moietta o non interferenti
				for (int i=0;i<ZYarm.Length;i++)
					km_i[i]=-1; // inizializza tutti a non controllati
				
				for (int i=0;i<ZYarm.Length;i++) // ci sono pezzi con più di un conto
				{
					if (tipopezzo[i]==tipopezzostaffa.@base)
					{
						km_i[i]=0; // non moietta
					}
					else if (tipopezzo[i]==tipopezzostaffa.moietta)
					{
						// non controllato, cioé non ancora visitata
						if (km_i[i]<0) // la prima volta sarà -1
						{
							// Opens a new group and tags every other moietta that does not
							// intersect piece i with it. A later moietta already tagged is
							// skipped, so it keeps the group number of the first piece that
							// claimed it.
							km_i[i]= km = km+1;// assegna un indice di gruppo
							
							for (int j=0;j<ZYarm.Length;j++)
							{
								if (j!=i && tipopezzo[j]==tipopezzostaffa.moietta && !IntersPezzi(ZYarm[i],ZYarm[j]))
								{
									km_i[j]=km_i[i];
								}
							}
						}
					}
				}
				
				// Every entry has been set to 0 or to a positive group by now, as long as each
				// piece is base or moietta. A piece of any other kind still holds -1 and is moved
				// back by one diameter.
				for (int i=0;i<ZYarm.Length;i++)
				{
					for (int k=0;k<azy[i].Length;k++)
						azy[i][k][2]+= km_i[i]*dst;
				}
			}
			
			// converti con successivi shift della terna
			axe = new double[azy.Length][][];
			// Maps each {x,y,z} point to {z, y, -x}, giving the {x,z,y} order of the exported
			// axes.
			for (int i=0;i<azy.Length;i++)
			{
				axe[i]=new double[azy[i].Length][];
				for (int k=0;k<azy[i].Length;k++)
					axe[i][k] = new double[3]{
					         	azy[i][k][2],
					         	azy[i][k][1],
					         	-azy[i][k][0]};
			}
		}
		
		
		
		/// <summary>
		/// Returns true if any vertex of either closed polygon lies on a side of the other, or if
		/// any two sides meet. Both contours are treated as closed, so the last vertex connects
		/// back to the first.
		/// </summary>
		private static bool IntersPezzi(double[][] conto1,double[][] conto2)
		{
			// primo se non si toccano le conto1[i],conto1[i+1] tra loro...
			double sl=0;
			double st=0;
			for (int i=0;i<conto1.Length;i++)
			{
				for (int j=0;j<conto2.Length;j++)
				{	
					// controlla che non ci siano parti in comune
					if (MyUtils.MyGeomUtil.PuntoInSegmento(
								conto2[j],conto2[(j+1)%conto2.Length],
								conto1[i])!=MyUtils.punto_segmento.fuori)
						return true;
				}
			}
			for (int j=0;j<conto2.Length;j++)
			{
				for (int i=0;i<conto1.Length;i++)
				{
					// controlla che non ci siano parti in comune
					if (MyUtils.MyGeomUtil.PuntoInSegmento(
								conto1[i],conto1[(i+1)%conto1.Length],
								conto2[j])!=MyUtils.punto_segmento.fuori)
						return true;					
				}
			}			
			for (int i=0;i<conto1.Length;i++)
			{
				for (int j=0;j<conto2.Length;j++)
				{					
					if (MyUtils.MyGeomUtil.InterSegmentoSegmento(conto1[i][0],conto1[i][1],conto1[(i+1)%conto1.Length][0],conto1[(i+1)%conto1.Length][1],
					                                      conto2[j][0],conto2[j][1],conto2[(j+1)%conto2.Length][0],conto2[(j+1)%conto2.Length][1],out sl, out st) != MyUtils.inters.fuori)
						return true;
				}
			}
			
			return false;
		}
		
		public ColumnStirrupAssembly(int indasta,double x1,int quante,double dx,double passo,int tipo,double dia)
			:base(indasta,passo,tipo,dia)
		{
		
			xini= x1;
			nrip = quante;
			deltax = dx;
		}
		public double Xini {get {return xini;}}
		public int Nrip {get {return nrip;}}
		public double Deltax {get {return deltax;}}

	}
	
	
	public class BeamStirrupAssembly : StirrupAssembly
	{
		private double proini;
		private double profin;
		public braccio[] bracci;
		
		public BeamStirrupAssembly(int indasta,double xini,double xfin,double deltx,int tipo,double dia):base(indasta,deltx,tipo,dia)
		{
			proini = xini;
			profin = xfin;
			bracci = null;
		}
		public double ProIni {get { return proini;} set { proini = value;}}
		public double ProFin {get { return profin;}set { profin = value;}}
		
		// nel caso della trave correggi riferimento passato implicitamente
		public void RifastaBracci(double h2)
		{
			for (int i=0;i<bracci.Length;i++)
			{
				// Measures both ends from h2 instead of from the origin, so ysup and yinf swap
				// their order. Calling this twice restores the original values. It needs GenAxe to
				// have filled bracci first.
				bracci[i].ysup=h2-bracci[i].ysup;
				bracci[i].yinf=h2-bracci[i].yinf;
			}
		}
		
		public void GenAxe(double[][][] ZYarm)
		{
			// determinazione dei bracci: => poligoni di x costante e yini diversa
			var lbracci = new System.Collections.ArrayList();
			// primo: Determina l'elenco dei braccci
			for (int i=0;i<ZYarm.Length;i++)
			{
				for (int k=1;k<ZYarm[i].Length;k++)
				{
					// A leg is a side whose two ends differ by less than 0.1 in the first
					// coordinate. It is stored as {x, y of start, y of end}.
					if (Math.Abs(ZYarm[i][k][0]-ZYarm[i][k-1][0])<0.1) // << -------------- uso x come ascissa!!
					{
						var term = new double[]{
						ZYarm[i][k-1][0],
						ZYarm[i][k-1][1],
						ZYarm[i][k][1]};
						
						lbracci.Add(term);
					}
				}
			}
			bracci = new braccio[lbracci.Count];
			
			// in ciascun braccio c'è il riferimento alla staffaregid dell'assembly
			for (int i=0;i<lbracci.Count;i++) // determina altezze dei bracci
			{
				var vv = (double[])lbracci[i];
				// Orders each leg so that ysup is its upper end, whatever direction the side was
				// drawn in: y runs down from the top of the section, so that is the smaller y.
				if (vv[2] > vv[1])
					bracci[i]=new braccio(vv[0],vv[1],vv[2]);
				else
					bracci[i]=new braccio(vv[0],vv[2],vv[1]);
			}
			
			// secondo
			// correzioni per moiette
			var ta = new double[ZYarm.Length][][];
			
			for (int i=0;i<ZYarm.Length;i++)
				 ExpandArm3D(ZYarm[i], out ta[i], DolmenRebar.moltracc);
			
			//correzioni agli assi per moiette
			double amplifmoiette =  0.525*diabar; // come in PaintSupArm
			if (ZYarm.Length > 1)
			{
				switch (ZYarm.Length)
				{
					case 2:
						for (int i=0;i<ta[0].Length;i++)
							ta[0][i][2] -= amplifmoiette;
						for (int i=0;i<ta[1].Length;i++)
							ta[1][i][2] += amplifmoiette;
						break;
						
					case 3:
						
						for (int i=0;i<ta[0].Length;i++)
							ta[0][i][2] -= 2*amplifmoiette;
						for (int i=0;i<ta[2].Length;i++)
							ta[2][i][2] += 2*amplifmoiette;
						break;
						
					case 4:
						
						for (int i=0;i<ta[0].Length;i++)
							ta[0][i][2] -= 3*amplifmoiette;
						for (int i=0;i<ta[1].Length;i++)
							ta[1][i][2] -= amplifmoiette;
						
						for (int i=0;i<ta[2].Length;i++)
							ta[2][i][2] += amplifmoiette;
						for (int i=0;i<ta[3].Length;i++)
							ta[3][i][2] += 3*amplifmoiette;
						
						break;
					case 5:
						
						for (int i=0;i<ta[0].Length;i++)
							ta[0][i][2] -= 4*amplifmoiette;
						
						for (int i=0;i<ta[1].Length;i++)
							ta[1][i][2] -= 2*amplifmoiette;
						for (int i=0;i<ta[3].Length;i++)
							ta[3][i][2] += 2*amplifmoiette;
						
						for (int i=0;i<ta[4].Length;i++)
							ta[4][i][2] += 4*amplifmoiette;
						break;
				}
			}
			
			axe = new double[ta.Length][][];
			// Maps each {x,y,z} point to {z, -y, x}. This differs from the column mapping because
			// beam legs use x as the abscissa.
			for (int i=0;i<ta.Length;i++)
			{
				axe[i]=new double[ta[i].Length][];
				for (int k=0;k<ta[i].Length;k++)
					axe[i][k] = new double[3]{
					         	ta[i][k][2],
					         	-ta[i][k][1],
					         	ta[i][k][0] };
			}				
			
		}
		
		public class braccio
		{
			public double z;
			public double ysup;
			public double yinf;
			public braccio(double zb,double ys,double yi)
			{
				z = zb;
				ysup = ys;
				yinf = yi;
			}
		}
	}
	
}
