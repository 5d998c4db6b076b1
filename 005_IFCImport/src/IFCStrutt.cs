/*
 * Converts solid geometry from imported IFC elements into a frame model and writes it to a
 * structure text file. Every point passes through IndexOfCoord, which scales it by lenm and merges
 * it with any stored point closer than toll, so macoor, nodes and lines all share coordinate
 * indices. AddGeometry traces solid edges as coloured lines. BRepSolidToDolbeam and
 * SweptSolidToDolbeam instead reduce a beam, a column or (swept only) a member to one line between
 * two section centres, registering a material and a user section in the shared Strutt3d.
 * WriteToStr comes last: it saves the material and section tables, appends the user sections added
 * since construction to sezio_ut, then writes the coordinates, nodes and lines followed by a fixed
 * block of default records.
 */
using System;
using System.IO;
using System.Collections;
using System.Windows.Forms;
using MyUtils;
using TALVIVIK;

namespace IFCImport
{
	public class IFCStrutt 
	{
		/// <summary>
		/// Distinct points, each a cloned array already multiplied by lenm; nodes and lines refer
		/// to points by their index here, which is also their position in the written file.
		/// </summary>
		ArrayList macoor ;
		/// <summary>
		/// IFCToStrLine records, each joining two macoor indices, written in this order by
		/// WriteToStr.
		/// </summary>
		ArrayList lines;
		/// <summary>
		/// IFCToStrNode records, one per macoor index used as a member end by CreaDolAsta.
		/// </summary>
		ArrayList nodes;
		/// <summary>
		/// Distinct GUID strings registered by IndexOfGUID.
		/// </summary>
		ArrayList eleGUIDs;

		// Riferimenti alla struttura effettiva ove collocare la geometria caricata
		TALVIVIK.Strutt3d DW1Data;


		/// <summary>
		/// Merge distance used by IndexOfCoord, measured after scaling by lenm.
		/// </summary>
		double toll;
		/// <summary>
		/// Length multiplier applied to stored coordinates and to the first two components of
		/// section outlines.
		/// </summary>
		double lenm;
		double angm;
		/// <summary>
		/// User-section count at construction; AppendSezioUt writes only the sections stored from
		/// this index on.
		/// </summary>
		int NumSezioUt;
		/// <summary>
		/// Counter advanced by every Colore call.
		/// </summary>
		int colseme;

		/// <summary>
		/// Static, so the numbering used by NomeSezUt continues across every instance in the
		/// process.
		/// </summary>
		static int numordut = 1;

		/// <summary>
		/// strutt must be non-null, because its SezUtenteLoc count is read here to fix NumSezioUt.
		/// </summary>
		public  IFCStrutt(double moltl, double moltang, Strutt3d strutt) 
		{
			toll = 0.01;

			lenm = moltl;
			angm = moltang;
			colseme = 0;

			macoor = new ArrayList();
			lines = new ArrayList();
			nodes = new ArrayList();
			eleGUIDs = new ArrayList();

			DW1Data = strutt;
			NumSezioUt = DW1Data.SezUtenteLoc.Count;
		}

		/// <summary>
		/// Two strings that each contain the other have equal length and content, so the paired
		/// Contains calls amount to an equality test; an unmatched GUID is appended and its new
		/// index returned.
		/// </summary>
		private int IndexOfGUID(string theGUID)
		{
			for (int i = 0; i < eleGUIDs.Count ; i ++) 
			{
				string sref = (string) eleGUIDs[i];
				if (sref.Contains(theGUID) && theGUID.Contains(sref)) return i;
			}
			eleGUIDs.Add(theGUID);
			return eleGUIDs.Count - 1;
		}

		private int IndexOfCoord(double [] coords) 
		{ 
			// The clone leaves the caller's array unscaled, and it keeps the stored entry separate
			// from buffers the caller reuses, as AddGeometry(SweptSolid) does with its puntld
			// arrays.
			double [] cmolt = (double []) coords.Clone();
			for (int i = 0; i < cmolt.Length ; i ++) cmolt[i] *= lenm;

			// Linear search in which the first stored point within toll wins. Example: with lenm
			// 100, inputs 0.00005 apart become 0.005 apart, below 0.01, so both map to one index.
			for (int i = 0; i < macoor.Count ; i ++) 
			{ 
				double [] cor2 = (double []) macoor[i];
				if (MyGeomUtil.Distanza(cmolt, cor2) < toll) return i;
			}
			macoor.Add(cmolt);
			return macoor.Count - 1;
		} 

		private int IndexOfCoord(double coordx, double coordy, double coordz)
		{ 
			double [] cmio;
			double [] ori = {coordx, coordy, coordz};
			cmio = ori;
			return IndexOfCoord(cmio);
		}

		/// <summary>
		/// Matches in either direction, so the edges a-b and b-a share one entry; a matched line
		/// keeps the colour it was created with.
		/// </summary>
		private int IndexOfLine(int c1, int c2 , int colore) 
		{ 
			for (int i = 0; i < lines.Count ; i ++) 
			{ 
				IFCToStrLine coss2 = (IFCToStrLine ) lines[i];
				if (coss2.ic1 == c1 && coss2.ic2 == c2) return i;
				if (coss2.ic2 == c1 && coss2.ic1 == c2) return i;
			}

			IFCToStrLine coss = new IFCToStrLine(c1, c2, colore);
			lines.Add(coss);
			return lines.Count - 1;
		} 

		/// <summary>
		/// Keeps one node per coordinate index and returns the existing node when there is one.
		/// </summary>
		private int IndexOfNode(int ic1) 
		{ 
			for (int i = 0; i < nodes.Count ; i ++) 
			{ 
				IFCToStrNode coss2 = (IFCToStrNode ) nodes[i];
				if (coss2.Icor == ic1) return i;
			}

			IFCToStrNode coss = new IFCToStrNode (ic1);
			nodes.Add(coss);
			return nodes.Count - 1;
		}

		/// <summary>
		/// Unlike IndexOfLine, this always appends, so two members between the same points are both
		/// kept; it also makes sure each end has a node. Returns the new line's index.
		/// </summary>
		private int CreaDolAsta(int ic1, int ic2 , int colore, int psez, int pori) 
		{ 
			int i;
			IFCToStrLine coss = new IFCToStrLine(ic1, ic2, colore, psez, pori);
			lines.Add(coss);
			i = IndexOfNode(ic1);
			i = IndexOfNode(ic2);
			return lines.Count - 1;
		}

		private int Colore()
		{
			// successione semplice dei colori degli elementi inseriti
			colseme ++;
			// colseme % 8 spans 0 to 7, so colours run 2 to 9. The first call gives 3, then 4 up
			// to 9, then 2, and the cycle repeats.
			int coloint = 2 + (colseme % 8);
			return coloint;
		}

		/// <summary>
		/// Solids that are neither swept nor boundary-represented are not drawn and return false.
		/// When nomodify is false, colore comes back holding the next colour in the sequence.
		/// </summary>
		public bool AddGeometry(SolidGeometry solido, ref int colore, bool nomodify) 
		{
			if (solido is SweptSolid)
			{
				return AddGeometry((SweptSolid) solido, ref colore, nomodify);  
			}
			else if (solido is BrepSolid)
			{
				return AddGeometry((BrepSolid) solido, ref colore, nomodify);
			}
			else 
			{
				return false;
			}
		}

		/// <summary>
		/// Draws an extruded profile as a wireframe. For each profile point it adds the base edge
		/// to the next point, the vertical edge at that point and the top edge offset by delta.
		/// </summary>
		public bool AddGeometry(SweptSolid sweptgeo, ref int colore, bool nomodify) 
		{
			if (!nomodify) colore = Colore();

			int inodo1 = 0;
			int inodo2 = 0;

			double [] pcor1, pcor2, pcor3, pcor4;
			double [] puntld1 = new double[3];
			double [] puntld2 = new double[3];
			double [] puntld3 = new double[3];
			double [] puntld4 = new double[3];
			pcor1 = puntld1;
			pcor2 = puntld2;
			pcor3 = puntld3;
			pcor4 = puntld4;

			// Each contobase entry is one closed contour; inodo1 and inodo2 start at point 0 of
			// the base and of the top.
			for (int i = 0 ; i < sweptgeo.contobase.Length ; i ++) 
			{
				for (int k = 0 ; k < 3 ; k ++)  puntld1[k] = sweptgeo.contobase[i][0][k];
				for (int k = 0 ; k < 3 ; k ++)  puntld3[k] = sweptgeo.contobase[i][0][k] + sweptgeo.delta[k];
				inodo1 = IndexOfCoord(pcor1);
				inodo2 = IndexOfCoord(pcor3);
				int ind1, ind2, ind3, ind4;
				int numsul = sweptgeo.contobase[i].Length;
				// (j1 + 1) % numsul wraps the last step back to point 0, so each contour is
				// closed.
				for (int j1 = 0 ; j1 < numsul ; j1 ++) 
				{
					for (int k2 = 0 ; k2 < 3 ; k2 ++)  
						puntld2[k2] = sweptgeo.contobase[i][(j1 + 1) % numsul][k2];
					// pcor2 and pcor4 alias puntld2 and puntld4, so these hold the next base point
					// and its copy raised by delta.
					for (int k3 = 0 ; k3 < 3 ; k3 ++)  puntld4[k3] = pcor2[k3] + sweptgeo.delta[k3];
					ind1 = IndexOfCoord(pcor2);
					ind2 = IndexOfCoord(pcor4);
					// The call whose index goes to ind4 adds the vertical edge at the current
					// point; both ind3 results are only the indices of the base and top edges.
					ind3 = IndexOfLine(inodo1, ind1, colore);
					ind4 = IndexOfLine(inodo1, inodo2, colore);
					ind3 = IndexOfLine(inodo2, ind2, colore);
					// The next point's base and top indices become the start of the following
					// edges.
					inodo1 = ind1;
					inodo2 = ind2;
				}
			}
			return true;
		}

		public bool AddGeometry(BrepSolid brepgeo, ref int colore, bool nomodify) 
		{
			if (!nomodify) colore = Colore();

			// Registers the parent GUID of the solid in eleGUIDs.
			IndexOfGUID(brepgeo.parentGUID());

			int inodo1 = 0;
			int inodo2 = 0;

			int numsul = brepgeo.trasfpunti.Length;
			int numpu;
			// trasfpunti[i] is a face, trasfpunti[i][j] one of its loops of points; these must
			// already be filled by GeometryTransform.
			for (int i = 0 ; i < numsul ; i ++) 
			{
				for (int j = 0 ; j < brepgeo.trasfpunti[i].Length ; j ++) 
				{
					int ind3;
					inodo1 = IndexOfCoord(brepgeo.trasfpunti[i][j][0]);
					numpu = brepgeo.trasfpunti[i][j].Length;
					// chiude il contorno tornando al punto 0
					for (int k = 1 ; k <= numpu ; k ++) 
					{
						// The modulo closes the loop. With numpu 4, k runs 1 to 4 and visits
						// points 1, 2, 3, 0.
						inodo2 = IndexOfCoord(brepgeo.trasfpunti[i][j][k % numpu]);
						ind3 = IndexOfLine(inodo1, inodo2, colore);
						inodo1 = inodo2;
					}
				}
			}

			return true;
		}

		/// <summary>
		/// Looks for three non-collinear section points to define the section plane: for columns
		/// from the 2D bounding box of the contours, for beams along the longer side of the first
		/// contour. punpiano must hold three arrays of at least three values. Other element types
		/// return false with punpiano left zeroed.
		/// </summary>
		private bool PuntiSezione(ifcObj tipele, double [][][] contisez, ref double [][] punpiano)
		{
			// inizializza a 0
			for (int i = 0 ; i < 3 ; i ++) 
				for (int j = 0 ; j < 3 ; j ++) 
					punpiano[i][j] = 0.0;

			if (tipele == ifcObj.ifcColumn) 
			{
				// pilastro, quasi certamente sfrutterà la sezione riquadrata locale:
				double [][] sagobidim = new double [2][]; 
				// Each axis starts as {min, max} = {1e20, -1e20}, so the first point sets both
				// values.
				for (int i = 0 ; i < 2 ; i ++) sagobidim[i] = new double[2] {1.0e20, -1.0e20};
				for (int i = 0 ; i < contisez.Length ; i ++) 
				{
					for (int j = 0 ; j < contisez[i].Length ; j ++) 
					{
						for (int k = 0 ; k < 2 ; k ++) 
						{
							if (contisez[i][j][k] < sagobidim[k][0]) 
								sagobidim[k][0] = contisez[i][j][k];
							if (contisez[i][j][k] > sagobidim[k][1]) 
								sagobidim[k][1] = contisez[i][j][k];
						}
					}
				}

				// trova un punto su uno degli assi locali
				punpiano[0][1] = 1.0e20;   // asse X
				punpiano[1][1] = -1.0e20;   // asse X
				punpiano[2][0] = 1.0e20;   // asse Y
				// alla ricerca dei punti sugli assi locali e fuori dagli assi principali...
				for (int i = 0 ; i < contisez.Length ; i ++) 
				{
					for (int j = 0 ; j < contisez[i].Length ; j ++) 
					{
						if (contisez[i][j][1] < punpiano[0][1]   && 
							Math.Abs(contisez[i][j][1] - sagobidim[1][0]) < Sezione.toll)
						{
							for (int k = 0 ; k < 3 ; k ++) 
								punpiano[0][k] = contisez[i][j][k];
						}
						if (contisez[i][j][0] > punpiano[1][1]   && 
							Math.Abs(contisez[i][j][1] - sagobidim[1][1]) < Sezione.toll)
						{
							for (int k = 0 ; k < 3 ; k ++) 
								punpiano[1][k] = contisez[i][j][k];
						}
					}
				}
				for (int i = 0 ; i < contisez.Length ; i ++) 
				{
					for (int j = 0 ; j < contisez[i].Length ; j ++) 
					{
						if (contisez[i][j][0] < punpiano[2][0]   && 
							MyGeomUtil.Distanza(contisez[i][j], punpiano[0]) > Sezione.toll   && 
							MyGeomUtil.Distanza(contisez[i][j], punpiano[1]) > Sezione.toll)
						{
							for (int k = 0 ; k < 3 ; k ++) 
								punpiano[2][k] = contisez[i][j][k];
						}
					}
				}
				// True only when the three chosen points are not collinear within Sezione.toll.
				if (MyGeomUtil.Puncollin(punpiano[0], punpiano[1], punpiano[2], Sezione.toll) == false) return true;
			}
			else if (tipele == ifcObj.ifcBeam) 
			{
				// trave, quasi certamente retta
				int grandeeffe = 0;
				// grandeeffe becomes 1 when the first contour extends further along y than along
				// x, otherwise it stays 0.
				double [][] estremi = MyUtil.Estremi(contisez[0]);
				if (Math.Abs(estremi[1][1] - estremi[1][0]) > Math.Abs(estremi[0][1] - estremi[0][0])) grandeeffe = 1;
				punpiano[0][grandeeffe] = 1.0e20;   
				punpiano[1][grandeeffe] = -1.0e20; 
				punpiano[2][2] = -1.0e20;   
				// alla ricerca dei punti sugli assi locali e fuori dagli assi principali...
				for (int i = 0 ; i < contisez.Length ; i ++) 
				{
					for (int j = 0 ; j < contisez[i].Length ; j ++) 
					{
						if (contisez[i][j][1] < punpiano[0][grandeeffe]   && 
							!MyGeomUtil.Puncollin(contisez[i][j], punpiano[1], punpiano[2], Sezione.toll))
						{
							for (int k = 0 ; k < 3 ; k ++) 
								punpiano[0][k] = contisez[i][j][k];
						}
						if (contisez[i][j][0] > punpiano[1][grandeeffe]   && 
							!MyGeomUtil.Puncollin(punpiano[0], contisez[i][j], punpiano[2], Sezione.toll))
						{
							for (int k = 0 ; k < 3 ; k ++) 
								punpiano[1][k] = contisez[i][j][k];
						}
						if (contisez[i][j][2] > punpiano[2][2]   && 
							!MyGeomUtil.Puncollin(punpiano[0], punpiano[1], contisez[i][j], Sezione.toll))
						{
							for (int k = 0 ; k < 3 ; k ++) 
								punpiano[2][k] = contisez[i][j][k];
						}
					}
				}
				if (MyGeomUtil.Puncollin(punpiano[0], punpiano[1], punpiano[2], Sezione.toll) == false) return true;
			}
			return false;
		}

		/// <summary>
		/// Keeps the faces whose normal is parallel to global z within toll, as the two end faces
		/// of a vertical column. faccesez needs at least two slots. Fewer or more than two such
		/// faces give false.
		/// </summary>
		public bool BRepColumnSezio (double [][][][] facce, double toll, ref double [][][][] faccesez)
		{
			int contacop = 0;
			double [] ver3 ;
			double [] prov = new double[3];
			double [][] rifpia = MyUtil.IniMat(3, 3);

			double [] ver1 = new double [3] { 0.0, 0.0, 1.0};
			ver3 = ver1;

			for (int i = 0 ; i < facce.Length ; i ++) 
			{
				// considera solo le facce superiore ed inferiore
				MyGeomUtil.Punpiano(facce[i][0], ref rifpia);
				MyGeomUtil.VersNormPiano(rifpia, ref prov);
				// |n·z| within toll of 1 means the normal points up or down.
				if (Math.Abs(1.0 - Math.Abs(MyGeomUtil.ProdScal(prov, ver3))) < toll) 
				{
					// A third horizontal face ends the search at once.
					if (contacop == 2) return false;
					faccesez[contacop] = facce[i];
					contacop ++;
				}
			}
			if (contacop != 2) return false;
			// The first point of each face's first loop decides the order, so faccesez[0] is the
			// lower face.
			if (faccesez[0][0][0][2] > faccesez[1][0][0][2]) 
			{
				double [][][] faccetta = faccesez[0];
				faccesez[0] = faccesez[1];
				faccesez[1] = faccetta;
			}
			return true;
		}

		/// <summary>
		/// Finds the two end faces of a beam. Opposite faces are paired by parallel normals, and
		/// the pair with the largest gap between them is returned in faccesez[0] and faccesez[1].
		/// </summary>
		public bool BRepBeamSezio (double [][][][] facce, double toll, ref double [][][][] faccesez)
		{
			int contacop = 0;
			double [][][][] faccesezcop = new double [facce.Length][][][];
			double [] scala = new double [facce.Length];
			double [] ver3 = new double [3];
			double [][] veput = new double[facce.Length][];
			double [] ver1 = new double [3] { 0.0, 0.0, 1.0}; 

			double [][] rifpia = MyUtil.IniMat(3, 3);

			for (int i = 0 ; i < facce.Length ; i ++) 
			{
				// elimina le facce verticali
				MyGeomUtil.Punpiano(facce[i][0], ref rifpia);
				MyGeomUtil.VersNormPiano(rifpia, ref ver3);
				// A face is kept only when its normal's z component is below toll, so faces whose
				// normal points upward by more than toll are dropped.
				if (MyGeomUtil.ProdScal(ver3, ver1) < toll) 
				{
					faccesezcop[contacop] = facce[i];
					veput[contacop] = new double [3];
					for (int j = 0 ; j < 3 ; j ++) veput[contacop][j] = ver3[j];
					contacop ++;
				}
			}

			// With fewer than two faces no opposite pair can exist.
			if (contacop < 2) return false;

			// contacop a questo punto indica le facce potenzialmente significative
			double coseni;
			double [] versor1;
			double [][][][] faccesezcop2 = new double [contacop][][][];
			for (int i = 0 ; i < contacop ; i ++) scala[i] = -1.0;

			// abbina le facce opposte
			for (int i = 0 ; i < contacop ; i++)
			{
				// scala stays at -1 until a face is paired, so a positive value marks a face
				// already matched.
				if (scala[i] > 0) continue; // la faccia opposta è già stata associata
				for (int j = i + 1 ; j < contacop ; j ++) 
				{ 
					if (scala[j] > 0) continue;
					coseni = Math.Abs(MyGeomUtil.ProdScal(veput[i], veput[j]));
					// The absolute value accepts both parallel and antiparallel normals.
					if (Math.Abs(coseni - 1.0) < toll) 
					{	// sono complanari i versori normali alle due facce
						versor1 = new double [3];
						for (int k = 0 ; k < 3 ; k ++) 
							versor1[k] = faccesezcop[i][0][0][k] - faccesezcop[j][0][0][k] ;
						// scala is the gap between two parallel faces, measured along their
						// normal. For a 5 m beam 0.3 m wide, the end faces give 5 and the side
						// faces 0.3, so the largest gap, taken below, picks the end faces.
						coseni = Math.Abs(MyGeomUtil.ProdScal(veput[i], versor1));
						scala[i] = scala[j] = coseni;
						// Each face records its partner, so whichever index wins below still
						// yields both faces.
						faccesezcop2[i] = faccesezcop[j];
						faccesezcop2[j] = faccesezcop[i];
					}
				}
			}

			// adesso dovrebbero esserci due facce uguali
			double maxi = -1.0e20;
			// Keeps the widest pair found; a later pair only replaces it with a strictly larger
			// gap.
			for (int i = 0 ; i < contacop ; i ++) 
				if (scala[i] > maxi)
				{
					maxi = scala[i];
					faccesez[0] = faccesezcop[i];
					faccesez[1] = faccesezcop2[i];
					ver3 = veput[i];
				}

			// If no pair was formed, every scala stays -1, maxi ends at -1 and the result is
			// false.
			if (maxi < 0.0) return false;
			return true;
		}

		/// <summary>
		/// Reduces a boundary-represented beam or column to one member. It transforms the points,
		/// picks the two end faces, takes their centres, maps both faces into a local frame, and
		/// requires equal end outlines. It then registers the material and section and links the
		/// centres with a new line. Any failed check returns false before a line is added.
		/// </summary>
		public  bool BRepSolidToDolbeam(BrepSolid brepsolid, 
			ArrayList trasfrules, double [][] rifmap, CartesianTranformation3D trasf)
		{
			if (brepsolid.IFCEleFrom.tipele != ifcObj.ifcColumn && 
				brepsolid.IFCEleFrom.tipele != ifcObj.ifcBeam)
				return false; // solo travi e colonne per ora...

			// This comes first because every later step reads brepsolid.trasfpunti.
			brepsolid.GeometryTransform(trasfrules, rifmap, trasf);
			double locun = lenm;
			double [][][][] facceme = new double[2][][][];

			if (brepsolid.IFCEleFrom.tipele == ifcObj.ifcColumn) 
			{
				if (BRepColumnSezio(brepsolid.trasfpunti, 0.01, ref facceme) == false) return false;
			}
			else 
			{
				if (BRepBeamSezio(brepsolid.trasfpunti, 0.01, ref facceme) == false) return false;
			}

			double [][][] quadasta = new double[2][][];
			double [][] loccosy = new double[3][];  
			double [][] auxlo = MyUtil.IniMat(3, 3);
			// I centri delle facce agli estremi 1 e 2 dell'asta 
			double [][] centri = new double [2][];


			// 1. estremi della sezione
			int i;
			// Each face's extremes are gathered over all its loops; the centre is the midpoint
			// between the low and high value on each axis.
			for(i=0; i < 2; i++)	
			{
				quadasta[i] = MyUtil.Estremi(facceme[i][0]);
				for(int j=1; j < facceme[i].Length; j++) 
					MyUtil.Estremi(facceme[i][j], ref quadasta[i]);
				centri[i] = new double[3];
				for(int j=0; j < 3; j++) centri[i][j] = 0.5 * (quadasta[i][j][0] + quadasta[i][j][1]);
			}


			// 2. Determinazione del piano per cambiamento di riferimento
			if (brepsolid.IFCEleFrom.tipele == ifcObj.ifcColumn) 
			{
                // verifica: non devono esserci errori per pilastri su più piani o travi tozze
				if (MyGeomUtil.Distaori (centri[0], centri[1]) * locun > Sezione.toll) return false;
				// A column gets a fixed frame whose three rows are (0,-1,0), (1,0,0) and (0,0,1).
				loccosy[0] = new double[3];
				loccosy[1] = new double[3];
				loccosy[2] = new double[3];
				loccosy[0][1] = -1.0;
				loccosy[1][0] = 1.0;
				loccosy[2][2] = 1.0;
			}
			else 
			{
				// trave.
                // verifica: non devono esserci errori per pilastri su più piani o travi tozze
				if (Math.Abs(centri[0][2] - centri[1][2]) * locun > Sezione.toll) return false;
				// The horizontal axis along which the centres differ most decides which end comes
				// first.
				int grandeeffe = 0;
				if (Math.Abs(centri[1][1] - centri[0][1]) > Math.Abs(centri[1][0] - centri[0][0])) grandeeffe = 1;
				// Faces are swapped together with centres, so facceme[j] still belongs to
				// centri[j].
				if (centri[1][grandeeffe] < centri[0][grandeeffe]) 
				{
					double [] vetin3 = new double[3];
					// inverte: gli estremi di DolBeam hanno il minore prima
					for (int j = 0; j < 3 ; j ++) 
					{
						vetin3[j] = centri[0][j];
						centri[0][j] = centri[1][j];
						centri[1][j] = vetin3[j];
					}
					double [][][] faccetta = facceme[0];
					facceme[0] = facceme[1];
					facceme[1] = faccetta;
				}
				// Up is z, row 2 is the unit axis from centre 0 to centre 1, and row 0 is their
				// cross product. For a beam along +x, row 2 is (1,0,0) and row 0 is (0,-1,0).
				loccosy[1] = new double [3] { 0.0, 0.0, 1.0};
				loccosy[2] = new double[3];
				MyGeomUtil.Versore(centri[0], centri[1], ref loccosy[2]);
				loccosy[0] = new double[3];
				MyGeomUtil.ProdVett(loccosy[2], loccosy[1], ref loccosy[0]);
			}


			// 3. Efficace rotazione per quanto riguarda i punti dell'asta
			MyGeomUtil.Invmat(loccosy, ref auxlo);
			// Each face point is expressed relative to its own face centre in the loccosy frame.
			double [][][][] facceloc = new double[2][][][];
			// mappa i punti dell'asta in coordinate locali coi versori locali:
			for(int j=0; j < 2; j++) 
			{
				facceloc[j] = new double[facceme[j].Length][][];
				for(int k=0; k < facceme[j].Length ; k++) 
				{
					facceloc[j][k] = new double[facceme[j][k].Length][];
					for(int g=0; g < facceme[j][k].Length ; g++) 
					{
						facceloc[j][k][g] = new double[3];
						MyGeomUtil.Gloloc(facceme[j][k][g], ref facceloc[j][k][g], centri[j], loccosy);
					}
				}
			}

			// riscala e si limita ad una facciata per i punti dell'asta
			for (int i1 = 0 ; i1 < 2 ; i1 ++) 
				for (int i2 = 0 ; i2 < facceloc[i1].Length ; i2 ++) 
					for (int i3 = 0 ; i3 < facceloc[i1][i2].Length ; i3 ++) 
						for (int i4 = 0 ; i4 < 2 ; i4 ++) 
							facceloc[i1][i2][i3][i4] *= locun;
			// Only the first two local components were scaled by locun; both end outlines must
			// match for the member to have one section.
			if (SezioneUtente.StessoContorno(facceloc[0], facceloc[1]) == false) return false;

			// The material is created before the section so that its index is stored with it.
			int ipsez = Schemat(brepsolid.IFCEleFrom.Materiale());
			int iportip = -1;
			Sezione locsez = null;

			// An outline already in SezUtenteLoc is reused by its index; otherwise a new section
			// is added under a unique name, and WriteToStr later appends it to sezio_ut.
			int locin = SezioneUtente.TrovaContoSezUt(facceloc[0], DW1Data.SezUtenteLoc); 
			if (locin < 0) 
			{
				string locn = NomeSezUt(brepsolid.IFCEleFrom.NameForSezUt());
				locsez = new SezioneUtente(locn, ipsez, facceloc[0]);
				DW1Data.SezUtenteLoc.Add(locsez);
			}
			else 
			{
				SezioneUtente locsezut = (SezioneUtente) DW1Data.SezUtenteLoc[locin];
				// The "U_"-prefixed object built here is only passed to tipsez; it is not added to
				// SezUtenteLoc.
				locsez = new SezioneUtente("U_" + locsezut.LabelTipo(), ipsez, facceloc[0]);
			}
			if (locsez == null) return false ;
			iportip = DW1Data.tipsez.Create(locsez);
            
			// With rifmap given, each centre is mapped through it and then through trasf if
			// present; trasf alone is not applied when rifmap is null.
			if (rifmap != null) 
            {
				// mapping per riferimento globale:
				for (int i5 = 0 ; i5 < 2 ; i5 ++) 
				{
					double [] locpun = MyUtil.IniVett(3, 0.0);
					for (int j = 0; j < 3 ; j ++) locpun[j] = centri[i5][j];
					IFCin.Trasf3D(locpun, rifmap, ref centri[i5]);
					if (trasf != null) trasf.Apply(ref centri[i5]);
				}
			}

			// The centres pass through IndexOfCoord, so members meeting within toll share a point.
			int indice1 = IndexOfCoord(centri[0]);
			int indice2 = IndexOfCoord(centri[1]);

			// The first end is centre 0 only when centre 1 is strictly higher; otherwise, as when
			// a beam's ends are level, centre 1 comes first.
			if (centri[1][2] > centri[0][2]) CreaDolAsta(indice1, indice2, 1, iportip, 0);
			else CreaDolAsta(indice2, indice1, 1, iportip, 0);
			return true;
		}

		/// <summary>
		/// A null description gives the fixed name "Non_definito"; returns the index tipmat.Create
		/// reports for the material.
		/// </summary>
		private int Schemat(string madescri) 
		{
			Materiale baza = null;
			if (madescri != null) baza = new Materiale(madescri, null, 1.0, 1.0, 1.0, 0.0, 0.0);
			else baza = new Materiale("Non_definito", "(null)", 1.0, 1.0, 1.0, 0.0, 0.0);
			int iportip = DW1Data.tipmat.Create(baza);
			return iportip;
		}

		/// <summary>
		/// A null name becomes "U_sez" plus the counter. Each existing section with the same name
		/// appends the counter again. Example: "HEA200" with "HEA200" present and numordut 3 gives
		/// "HEA2003", and numordut becomes 4.
		/// </summary>
		private string NomeSezUt(string nomele) 
		{
			string nometipo = nomele;
			if (nometipo == null) 
			{
				nometipo = "U_sez" + numordut.ToString();
				numordut ++;
			}
			// Controllo se questo elemento SezioneUtente ha lo stesso nome di altri già presenti
			foreach (SezioneUtente locsex in DW1Data.SezUtenteLoc) 
			{
				if (! MyStringUtil.SameString(nometipo, locsex.Nome())) continue ;
				nometipo += numordut.ToString();
				numordut ++; 
			}
			return nometipo;
		} 

		/// <summary>
		/// Reduces an extruded beam, column or member to one line from the base centre to the top
		/// centre. The outline is stored as a user section in local coordinates. Only extrusions
		/// that are vertical before transformation continue.
		/// </summary>
		public bool SweptSolidToDolbeam(SweptSolid sweptsolid,
			ArrayList trasfrules, double [][] rifmap, CartesianTranformation3D trasf)
		{
			if (sweptsolid.IFCEleFrom.tipele != ifcObj.ifcBeam && 
				sweptsolid.IFCEleFrom.tipele != ifcObj.ifcColumn && 
				sweptsolid.IFCEleFrom.tipele != ifcObj.ifcMember) return false;  // solo travi e colonne per ora...

			// non proseguire se non è verticale
			if (!MyGeomUtil.IsVert(sweptsolid.delta, 0.01)) return false;

			// The material is registered here, so it exists even if a later step returns false.
			int ipsez = Schemat(sweptsolid.IFCEleFrom.Materiale());
			int iportip = -1;

			// Per prima cosa esegue le trasformazioni globali, perché nel resto uso la verticalità per ogni caso.
			sweptsolid.GeometryTransform(trasfrules, rifmap, trasf);

			double [][] locaz = MyUtil.IniMat(3, 3);  // inizializzo a 0 la matrice dell'orientazione

			// Verticality is tested again after the transformation, which decides between the
			// column frame and the beam frame.
			if (MyGeomUtil.IsVert(sweptsolid.delta, 0.01)) 
			{
				// asse z verso l'alto in ogni caso
				locaz[0][2] = 1.0;

				// For a downward extrusion, the profile moves to the top and its order is
				// reversed; centrobase also moves to the top and delta is negated, so delta points
				// up from a lower base.
				if (sweptsolid.delta[2] < 0) 
				{
					// ribalta se punta verso il basso.
					for (int i = 0 ; i < sweptsolid.contobase.Length ; i ++) 
						for (int j = 0 ; j < sweptsolid.contobase[i].Length ; j ++)
							for (int k2 = 0 ; k2 < 3 ; k2 ++) 
								sweptsolid.contobase[i][j][k2] += sweptsolid.delta[k2];
					MyGeomUtil.RovesciaProfilo(ref sweptsolid.contobase);
					for (int k = 0 ; k < 3 ; k ++) 
						sweptsolid.centrobase[k] += sweptsolid.delta[k] ;
					for (int k = 0 ; k < 3 ; k ++) 
						sweptsolid.delta[k] = - sweptsolid.delta[k];
				}
				// With row 0 up and row 1 (-1,0,0), the cross product gives row 2 = (0,-1,0).
				locaz[1][0] = -1.0;  // asse Y del pilastro verso sinistra
				MyGeomUtil.ProdVett(locaz[0], locaz[1], ref locaz[2]);  // asse X del pilastro
				MyGeomUtil.Normalizza(ref locaz[2]);
			}
			else 
			{
				// La TRAVE può puntare in ogni direzione
				for (int j = 0 ; j < 3 ; j ++) locaz[0][j] = sweptsolid.delta[j];
				MyGeomUtil.Normalizza(ref locaz[0]);

				// locaz[1] ed il piano della sezione individuati di conseguenza
				// il piano verticale globale è quello di riferimento per la trave
				locaz[1][2] = 1.0;
				// Row 2 is axis × up; row 1 is then recomputed as row 2 × axis, which makes it
				// perpendicular to the axis while still leaning toward +z.
				MyGeomUtil.ProdVett(locaz[0], locaz[1], ref locaz[2]);
				MyGeomUtil.Normalizza(ref locaz[2]);
				MyGeomUtil.ProdVett(locaz[2], locaz[0], ref locaz[1]);
				MyGeomUtil.Normalizza(ref locaz[1]);
			}


			double [][] locmo = MyUtil.IniMat(3, 3);
			MyGeomUtil.Invmat(locaz, ref locmo);

			// globale convertita in locale (rispetto al centro della base) e riscalata
			double [] puncad = new double[3];
			double [] puncal = new double[3];
			int npunmax = 0;
			// Each profile point is taken relative to centrobase in the locaz frame, with local
			// components 2 and 1 stored as section x and y, both scaled by lenm.
			double [][][] quadsez = new double[sweptsolid.contobase.Length][][];
			for (int i = 0 ; i < sweptsolid.contobase.Length ; i ++) 
			{
				npunmax = sweptsolid.contobase[i].Length;
				quadsez[i] = new double[npunmax][];
				for (int j = 0 ; j < npunmax ; j ++) 
				{
					for (int k = 0 ; k < 3 ; k ++)  puncad[k] = sweptsolid.contobase[i][j][k];
					MyGeomUtil.Gloloc(puncad, ref puncal, sweptsolid.centrobase, locaz);
					quadsez[i][j] = new double[3];
					// la trasformazione è invertita così il riferimento è compatibile con gli altri profili e solidi
					quadsez[i][j][0] = lenm * puncal[2];
					quadsez[i][j][1] = lenm * puncal[1];
					// The third value comes from the fourth component of the raw contour point, so
					// contobase points need at least four values.
					quadsez[i][j][2] = lenm * sweptsolid.contobase[i][j][3];
				}						
			}

			Sezione locsez = null;
			// A matching outline gets its existing name with this element's material; a new
			// outline is added under a name from NomeSezUt.
			int locin = SezioneUtente.TrovaContoSezUt(quadsez, DW1Data.SezUtenteLoc); 
			if (locin < 0) 
			{
				string locn = NomeSezUt(sweptsolid.IFCEleFrom.NameForSezUt());
				locsez = new SezioneUtente(locn, ipsez, quadsez);
				DW1Data.SezUtenteLoc.Add(locsez);
			}
			// A section found again keeps its name and takes this element's material.
			else locsez = new SezioneUtente(((SezioneUtente) DW1Data.SezUtenteLoc[locin]).Nome(), ipsez, quadsez);

			if (locsez == null) return false ;
			iportip = DW1Data.tipsez.Create(locsez);

			// A negative section index means no member is created and the result is false.
			if (iportip >= 0) 
			{
				// nodo alla base della colonna
				int indice1 = IndexOfCoord(sweptsolid.centrobase);
				// Top node = base centre + delta, which after any flip lies above the base.
				double [] nodesup = new double[3];
				for (int i = 0 ; i < 3 ; i ++) 
					nodesup[i] = sweptsolid.centrobase[i] + sweptsolid.delta[i];
				// l'altro estremo della colonna è a posto
				int indice2 = IndexOfCoord(nodesup);
				int iporien = 0;
				// Colour 1 and orientation 0 are used for every member created here.
				CreaDolAsta(indice1, indice2, 1, iportip, iporien);
				return true;
			}
			return false;
		}

		/// <summary>
		/// Rewrites the sezio_ut library in pathlav. The new total count is written first, followed
		/// by the old entries without their count line and then each section added since
		/// construction.
		/// </summary>
		private void AppendSezioUt()
		{
			// Legge tutte le sezioni utente dopo le prime NumSezioUt e le aggiunge al file
			// tipo/sezio_ut 
			string nomeold = DW1Data.pathlav + @"\sezio_ut.tmp";
			string nomenew = DW1Data.pathlav + @"\sezio_ut" ;
			// A leftover .tmp from an earlier run is removed first, because File.Copy will not
			// overwrite it. The .tmp copy stays on disk afterwards.
			if (File.Exists(nomeold)) File.Delete(nomeold);
			// The existing library is moved to the .tmp file and copied back line by line. If
			// sezio_ut does not exist beforehand, the reader of the .tmp file reads an empty stream.
			if (File.Exists(nomenew)) { File.Copy(nomenew, nomeold) ; File.Delete(nomenew); }
			string prova;
			StreamWriter nuov = File.CreateText(nomenew);
			try 
			{
				// The header holds the new total section count, which replaces the old count line
				// read and dropped below.
				nuov.WriteLine(DW1Data.SezUtenteLoc.Count.ToString());
				// Stream.Null gives an empty reader, so a missing library simply adds no old
				// lines.
				StreamReader origin = File.Exists(nomeold) ? new StreamReader(nomeold) : new StreamReader(Stream.Null);
				try 
				{
					// The first line, holding the old count, is read and dropped.
					prova = origin.ReadLine();
					while (!origin.EndOfStream)
					{
						prova = origin.ReadLine();
						// The test is always true, so every remaining line, blank ones included,
						// is copied.
						if (prova.Trim().Length >= 0) nuov.WriteLine(prova);
					}
				}
				finally 
				{
					if (origin != null) origin.Dispose();
				}
				double xm = 0.0;
				double ym = 0.0;
				// Only sections at positions NumSezioUt and later are new; earlier ones were
				// copied from the old file.
				for (int i = NumSezioUt; i < DW1Data.SezUtenteLoc.Count; i++) 
				{
					SezioneUtente sezu2 = (SezioneUtente) DW1Data.SezUtenteLoc[i];
					double extr1 = sezu2.Base ;
					double extr2 = sezu2.Altezza ;
					nuov.WriteLine(sezu2.Nome());
					// Base and height, followed by two zero fields.
					nuov.WriteLine(sezu2.Base.ToString() + "     " + sezu2.Altezza.ToString() + "     0.        0.");
					// elenco degli archi lettura PROFILE POSIZIONATO ED ORIENTATO NEL PIANO
					nuov.WriteLine(sezu2.contoarch.Length.ToString());
					for (int j1 = 0 ; j1 < sezu2.contoarch.Length ; j1 ++) 
					{	
						nuov.WriteLine(sezu2.contoarch[j1].Length.ToString());
						for (int k1 = 0 ; k1 < sezu2.contoarch[j1].Length ; k1 ++) 
						{
							// x is written negated, and y and the third value unchanged.
							xm = -sezu2.contoarch[j1][k1][0] ;
							ym = sezu2.contoarch[j1][k1][1] ;
							nuov.WriteLine(xm.ToString() + "   " + ym.ToString() + "   " + sezu2.contoarch[j1][k1][2].ToString());
						}
					}
					// Area and then inertia, three values on each line.
					nuov.WriteLine(sezu2.area[0].ToString() + "   " + sezu2.area[1].ToString() + "   " + sezu2.area[2].ToString());
					nuov.WriteLine(sezu2.inerzia[0].ToString() + "   " + sezu2.inerzia[1].ToString() + "   " + sezu2.inerzia[2].ToString());
					// Unicamente per compatibilita' di formato:
					nuov.WriteLine("0");
					// Trailer lines that close each section entry.
					nuov.WriteLine("c          b          b       b       b");
					nuov.WriteLine("0");
				}      
			}
			finally 
			{
				if (nuov != null) nuov.Dispose();
			}
		}

		/// <summary>
		/// Must be called after all geometry has been added, because every list is written as it
		/// stands now. The material and section tables are saved to pathlav before FileOut is
		/// created.
		/// </summary>
		public void WriteToStr(string FileOut) 
		{
			DW1Data.tipmat.Scrivi(DW1Data.pathlav) ;
			DW1Data.tipsez.Scrivi(DW1Data.pathlav);
			// sezio_ut is touched only when sections were added since construction.
			if (DW1Data.SezUtenteLoc.Count > NumSezioUt) AppendSezioUt();

			using (StreamWriter output = File.CreateText(FileOut)) 
			{
				// File header line.
				output.WriteLine("  16     [RELEASE]");
				output.WriteLine(macoor.Count.ToString() + "              [coordinate]");
				double [] ptemp;
				// Coordinates are written already scaled, one x y z line each, in macoor order.
				for (int i = 0 ; i < macoor.Count ; i ++) 
				{
					ptemp = (double[]) macoor[i];
					output.WriteLine(ptemp[0].ToString() + "   " + ptemp[1].ToString() + "   "+ ptemp[2].ToString());
				}
				output.WriteLine(nodes.Count.ToString() + "             [punti]");
				// Two lines per node: its coordinate index, then its name.
				for (int i = 0 ; i < nodes.Count ; i ++) 
				{
					IFCToStrNode temp = (IFCToStrNode) nodes[i];
					output.WriteLine(temp.icor.ToString() + "   0     1");
					output.WriteLine(temp.nome + "   0     0");
				}
				output.WriteLine(lines.Count.ToString() + "             [linee]");
				// Two lines per line: the two coordinate indices and the colour, then the name and
				// the section index.
				for (int i = 0 ; i < lines.Count ; i ++) 
				{
					IFCToStrLine temp = (IFCToStrLine) lines[i];
					output.WriteLine(temp.ic1.ToString() + "   " + temp.ic2.ToString() + " 0           " + temp.colore.ToString()); 
					output.WriteLine(temp.nome + "     " + temp.indsez.ToString() + "       0       0        0         0         0");
				}
				// From here on, the file holds empty sections and default parameter records that
				// do not depend on the imported geometry.
				output.WriteLine("0     [gusci]");
				output.WriteLine("0     [carichi_nodi]");
				output.WriteLine("0     [carichi_aste]");
				output.WriteLine("0     [carichi_gusci]");
				output.WriteLine("0     [condizioni]");
				output.WriteLine("0     [pesi_propri_aste]");
				output.WriteLine("0     [pesi_propri_gusci]");
				output.WriteLine("0     [forze_sismiche_x]");
				output.WriteLine("0     [forze_sismiche_y]");
				output.WriteLine("0     [torcenti_sismici]");
				output.WriteLine("0.070000            1.000000            1.000000            1.000000");
				output.WriteLine("0.000000            0.000000            50.000000           0.000000");
				output.WriteLine("0.000000");
				output.WriteLine("1                   1                   1                   1 ");
				output.WriteLine("400                 1                   150                 150                 0                   0");
				output.WriteLine("15                  15                  15                  15");
				output.WriteLine("0     [aree_di_carico]");
				output.WriteLine("0     [vertici_aree]");
				output.WriteLine("0     [solai]");
				output.WriteLine("0     [coordinate_solai]");
				output.WriteLine("0     [aste_solai]");
				output.WriteLine("0     [carichi_solai]");
				output.WriteLine("0     [telai]");
				output.WriteLine("0     [condizioni_sismiche_DM96]");
				output.WriteLine("T");
				output.WriteLine("3 1 1 0");
				output.WriteLine("P");
				output.WriteLine("3 1 1 0");
				output.WriteLine("0     [travi]");
				output.WriteLine("0     [pilastri]");
				output.WriteLine("0     [ingombri]");
				output.WriteLine("1");
				output.WriteLine("-1  0  0 -1.000000 1.000000");
				output.WriteLine("-1  -1 -1.000000 -1.000000");
				output.WriteLine("-1  -1.000000 -1 -1.000000 -1");
				output.WriteLine("1");
				output.WriteLine("(null)\t(null)\t(null)");
				output.WriteLine("-1.000000");
				output.WriteLine("0 0");
				output.WriteLine("-1.000000 -1.000000");
				output.WriteLine("-1.000000 -1.000000");
				output.WriteLine("1");
				output.WriteLine("0           [condizioni_sismiche_ORD]");
				output.WriteLine("1 0 0 0");
				output.WriteLine("1 85.000000");
				output.WriteLine("1 85.000000");
				output.WriteLine("0 85.000000");
				output.WriteLine("0     [modi_propri]");
				output.WriteLine("0     [livelli]");
				output.WriteLine("0     [piani_per_verif_spost]");
				output.WriteLine("0     [macrogusci]");
				output.WriteLine("0     [interpiani]");
				output.WriteLine("0     [aperture]");
				output.WriteLine("0     [maschi murari]");
				output.WriteLine("0     [fasce di piano]");
				output.WriteLine("1.000000   [ coeff. di modello]");
				output.WriteLine("1.350000   [ fatt. di confidenza]");
				output.WriteLine("1     [normativa_sismica]");
				output.WriteLine("0     [linee di carico]");
				output.WriteLine("0     [carichi di linea]");
				output.WriteLine("1  1  [per verifica murature]");
				output.WriteLine("0 1.000000  [ NTC2008_dati_sismica]");
				output.WriteLine("");
				output.WriteLine("0.000000 0.000000");
				output.WriteLine("0.000000 0.000000 0.000000 0.000000 0.000000");
				output.WriteLine("0.000000 0.000000 -1.000000");
				output.WriteLine("-1 -1 -1 -1 0");
				output.WriteLine("1.500000 -1.000000 -1.000000 -1.000000");
				output.WriteLine("1.000000 1");
				output.WriteLine("0");
				output.WriteLine("0.000000 0.000000 0.000000");
				output.WriteLine("-1.000000");
				output.WriteLine("0 0");
				output.WriteLine("-1.000000 -1.000000");
				output.WriteLine("-1.000000 -1.000000");
				output.WriteLine("1");
				output.WriteLine("0     [condizioni_sismiche_2008]");
				output.WriteLine("0     [nodi_esclusi_in_gerarchia]");
				output.WriteLine("0     [casi_verifica_murature]");
				output.WriteLine("1.500000           [dati_generali_rinforzi]");
				output.WriteLine("0.750000");
				output.WriteLine("0     [rinforzi_applicati]");
				output.WriteLine("1    30.000000       [trascura_tratto_mur]");
				output.WriteLine("0     [punti_di_controllo_pushover]");
				output.WriteLine("8     [numero_distribuzioni]");
				output.WriteLine("+ Sisma_X con coeff. distrib. variabile");
				output.WriteLine("1  0   1");
				output.WriteLine("- Sisma_X con coeff. distrib. variabile");
				output.WriteLine("2  0   1");
				output.WriteLine("+ Sisma_Y con coeff. distrib. variabile");
				output.WriteLine("3  0   1");
				output.WriteLine("- Sisma_Y con coeff. distrib. variabile");
				output.WriteLine("4  0   1");
				output.WriteLine("+ Sisma_X con coeff. distrib. uniforme");
				output.WriteLine("5  0   1");
				output.WriteLine("- Sisma_X con coeff. distrib. uniforme");
				output.WriteLine("6  0   1");
				output.WriteLine("+ Sisma_Y con coeff. distrib. uniforme");
				output.WriteLine("7  0   1");
				output.WriteLine("- Sisma_Y con coeff. distrib. uniforme");
				output.WriteLine("8  0   1");
				output.WriteLine("B450C           [acciaio_per_muratura_armata]");
				output.WriteLine("4500.000000  1.150000  2000000.000000");
			}
		}
	} // end class
} // end namespace
