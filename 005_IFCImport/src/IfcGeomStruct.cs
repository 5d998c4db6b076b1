/*
 * Parses IFC transformation-operator and representation-context lines into small entity objects,
 * and defines the geometry used downstream: point and direction transforms in 2D and 3D, and
 * solids that move themselves into global coordinates. Each DecodeLine builds a field-kind array
 * and hands it, with the reader and line, to IFCin.DecodeIfcCampi. It builds the entity only when
 * that call returns true, and otherwise returns null. SolidGeometry subclasses hold local geometry
 * and override GeometryTransform, which applies a local axis placement, then an optional mapping
 * reference with a CartesianTranformation3D, then the trasfrules transform.
 */
using System.Collections;
using System.IO;
using System.Windows;
using AUtils;
using AUtils.px;
using AStruct;
using AStruct.UniFDoc;
using AStruct.UniModel;
using AStruct.px.PDolComp;
using AStruct.px.PDead;
using AStruct.px.PSismic;
using AStruct.px.PWind;
using AStruct.px.PLoadComp;
using AStruct.px.PSolver;
using AStruct.px.PProject;
using AStruct.Res;
using AStruct.Loads;
using AStruct.Mat;
using AStruct.origConcrSect;
using AStruct.Sect;
using MyUtils;

namespace IFCImport
{
	/// <summary>
	/// Holds the OIDs of the two axis directions and the origin, plus a scale, as read from a 2D
	/// transformation operator line.
	/// </summary>
	internal class IfcCartesianTransformationOperator2D: IfcInEntity
	{
		public int[] AxOID; //X,Y of local axes
		public int OriOID;
		public double scalefact;
		public IfcCartesianTransformationOperator2D (int myOID,int A1,int A2,int Ori,double sca): base (myOID)
		{
			AxOID = new int[2];
			AxOID[0] = A1;
			AxOID[1] = A2;
			OriOID = Ori;
			scalefact = sca;
			// A scale of zero or below is replaced by 1, so coordinates are never collapsed to a
			// point by this operator.
			if(scalefact <= 0)
			{
				scalefact = 1;
			}
		}
		/// <summary>
		/// The four field kinds follow the entity's attribute order (axis 1, axis 2, origin,
		/// scale). The unboxing casts throw InvalidCastException unless DecodeIfcCampi stored ints
		/// for OID fields and a double for the value field.
		/// </summary>
		public static IfcCartesianTransformationOperator2D DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList valori = new ArrayList ();
			int OID=0;
			campo[] camp = {campo.OID, campo.OID, campo.OID, campo.valore};
			if (IFCin.DecodeIfcCampi (sr, inpline, camp, ref OID, ref valori)) 
			{
				IfcCartesianTransformationOperator2D elele;
				elele = new IfcCartesianTransformationOperator2D (OID, (int)valori [0], (int)valori [1], (int)valori [2], (double)valori [3]);
				return elele;
			}
			return null;
		}
	}
	internal class IfcCartesianTransformationOperator3D: IfcInEntity
	{
		public int[] AxOID; //X,Y,Z of local axes
		public int OriOID;
		public double scalefact;
		/// <summary>
		/// Parameter order follows the line's field order, so the third axis arrives last, after
		/// the scale. Unlike the 2D operator, the scale is stored as given.
		/// </summary>
		public IfcCartesianTransformationOperator3D (int myOID,int A1,int A2,int Ori,double sca,int A3): base (myOID)
		{
			AxOID = new int[3];
			AxOID[0] = A1;
			AxOID[1] = A2;
			AxOID[2] = A3;
			OriOID = Ori;
			scalefact = sca;
		}
		public static IfcCartesianTransformationOperator3D DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList valori = new ArrayList ();
			int OID=0;
			campo[] camp = {campo.OID, campo.OID, campo.OID, campo.valore, campo.OID};
			if (IFCin.DecodeIfcCampi (sr, inpline, camp, ref OID, ref valori)) 
			{
				IfcCartesianTransformationOperator3D elele;
				elele = new IfcCartesianTransformationOperator3D (OID, (int)valori [0], (int)valori [1], (int)valori [2], (double)valori [3], (int)valori [4]);
				return elele;
			}
			return null;
		}

	}
	/// <summary>
	/// Keeps the space dimension and one referenced OID of a representation context; the other
	/// fields are skipped or decoded but not stored.
	/// </summary>
	internal class IfcGeometricRepresentationContext: IfcInEntity
	{
		private int spacedim;
		private int rifOID;
		public IfcGeometricRepresentationContext(int myOID, int sdim, int rif): base (myOID)
		{
			spacedim = sdim;
			rifOID = rif;
		}
		public static IfcGeometricRepresentationContext DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList valori = new ArrayList ();
			int OID=0;
			campo[] camp = {campo.no, campo.no, campo.valore, campo.valore, campo.OID, campo.OID};
			if(IFCin.DecodeIfcCampi(sr,inpline,camp,ref OID, ref valori))
			{
				IfcGeometricRepresentationContext rapr;
				// The entries at positions 2 and 4 line up with the first campo.valore and the
				// first campo.OID in camp.
				rapr = new IfcGeometricRepresentationContext(OID, (int)valori[2], (int)valori[4]);
				return rapr;
			}
			return null;
		}
	}
	internal class IfcGeometricRepresentationSubContext: IfcInEntity
	{
		private int spacedim;
		private int rifOID;
		private int parentOID;
		private double molt;
		public IfcGeometricRepresentationSubContext(int myOID, int sdim, int rif): base (myOID)
		{
			spacedim = sdim;
			rifOID = rif;
		}
		public static IfcGeometricRepresentationSubContext DecodeLine(StreamReader sr, string inpline)
		{
			ArrayList valori = new ArrayList ();
			int OID=0;
			// Only positions 2 and 4 of this longer field list are passed to the constructor.
			campo[] camp = {campo.no, campo.no, campo.valore, campo.valore, campo.OID, campo.OID, campo.OID, campo.valore, campo.pntenum, campo.no};
			if(IFCin.DecodeIfcCampi(sr,inpline,camp,ref OID, ref valori))
			{
				IfcGeometricRepresentationSubContext rapr;
				rapr = new IfcGeometricRepresentationSubContext(OID, (int)valori[2], (int)valori[4]);
				return rapr;
			}
			return null;
		}

	}

	/// <summary>
	/// A 3D affine map stored as four rows: matrasf[0] is the origin, and rows 1 to 3 are the
	/// images of the local X, Y and Z axes, with a uniform scale on the axis part.
	/// </summary>
	public class CartesianTranformation3D
	{
		public double[][] matrasf; //O,X,Y,Z
		public double scala;
		public CartesianTranformation3D (double[][] mat, double sca)
		{
			matrasf = mat;
			scala = sca;
		}
		/// <summary>
		/// Computes O + scala*(x*X + y*Y + z*Z) in place. For example, O=(1,0,0), X=(0,1,0), scala
		/// 2 and pin=(1,0,0) give (1,2,0). The result goes to a temporary first because every
		/// output component reads all three input components.
		/// </summary>
		public void Apply(ref double[] pin)
		{
			double[] trasfato = new double[3];
			for (int i = 0; i < 3; i++)
			{
				trasfato [i] = matrasf [0] [i] +
					scala * (matrasf [1] [i] * pin [0] + matrasf [2] [i] * pin [1] + matrasf [3] [i] * pin [2]);
			}
			for (int i = 0; i < 3; i++) 
			{
				pin [i] = trasfato [i];
			}
		}
		/// <summary>
		/// Same map without the origin term, so directions are rotated and scaled but not shifted.
		/// </summary>
		public void ApplyToDir(ref double[] pin)
		{
			double[] trasfato = new double[3];
			for (int i = 0; i < 3; i++)
			{
				trasfato [i] =
					scala * (matrasf [1] [i] * pin [0] + matrasf [2] [i] * pin [1] + matrasf [3] [i] * pin [2]);
			}
			for (int i = 0; i < 3; i++) 
			{
				pin [i] = trasfato [i];
			}
		}
	}
	/// <summary>
	/// 2D counterpart of the 3D map: row 0 is the origin and rows 1 and 2 are the local X and Y
	/// axes. Only the first two entries of a point are read or written.
	/// </summary>
	public class CartesianTranformation2D
	{
		public double[][] matrasf; //O,X,Y
		public double scala;
		public CartesianTranformation2D (double[][] mat, double sca)
		{
			matrasf = mat;
			scala = sca;
		}
		public void Apply(ref double[] pin)
		{
			double[] trasfato = new double[2];
			for (int i = 0; i < 2; i++)
			{
				trasfato [i] = matrasf [0] [i] +
					scala * (matrasf [1] [i] * pin [0] + matrasf [2] [i] * pin [1]);
			}
			for (int i = 0; i < 2; i++) 
			{
				pin [i] = trasfato [i];
			}
		}
		public void ApplyToDir(ref double[] pin)
		{
			double[] trasfato = new double[2];
			for (int i = 0; i < 2; i++)
			{
				trasfato [i] =
					scala * (matrasf [1] [i] * pin [0] + matrasf [2] [i] * pin [1] );
			}
			for (int i = 0; i < 2; i++) 
			{
				pin [i] = trasfato [i];
			}
		}
		/// <summary>
		/// Tests the sign of the 2x2 determinant of the axis rows. For example, X=(1,0) and
		/// Y=(0,-1) give 1*(-1) - 0*0 = -1, so the axes flip orientation and true is returned. A
		/// determinant of exactly zero returns false.
		/// </summary>
		public bool Mirror()
		{
			double det = matrasf [1] [0] * matrasf [2] [1] - matrasf [1] [1] * matrasf [2] [0];
			if (det < 0) 
			{
				return true;
			}
			return false;
		}
		/// <summary>
		/// Maps every point of every contour in place. Then, only in the negative-determinant case
		/// that Mirror detects, it passes the whole profile to MyGeomUtil.RovesciaProfilo.
		/// </summary>
		public void ApplyToProfile(ref double[][][] contopro)
		{
			double det = matrasf [1] [0] * matrasf [2] [1] - matrasf [1] [1] * matrasf [2] [0];
			for (int i = 0; i < contopro.Length; i++) 
			{
				for (int j = 0; j < contopro [i].Length; j++) 
				{
					Apply (ref contopro [i] [j]);
				}
			}
			if (det < 0) 
			{
				MyGeomUtil.RovesciaProfilo (ref contopro);
			}
		}
	}
	/// <summary>
	/// Base for solids built from an IFC element; globalrif starts false and is set by a subclass
	/// once its geometry is in global coordinates.
	/// </summary>
	public class SolidGeometry
	{
		public IFCStructElement IFCEleFrom;
		public bool globalrif; //geometria in globale = true
		public SolidGeometry (IFCStructElement iele)
		{
			IFCEleFrom = iele;
			globalrif = false;
		}
		public string parentGUID()
		{
			return IFCEleFrom.elGUID;
		}
		/// <summary>
		/// Does nothing here; BrepSolid and SweptSolid override it.
		/// </summary>
		public virtual void GeometryTransform (ArrayList trasfrules, double[][] maprif, CartesianTranformation3D maptrasf)
		{
			return;
		}
	}
	public class BrepSolid: SolidGeometry
	{
		public double[][][][] geompunti;    //solido,bordo,punto,coordinata
		public double[][][][] trasfpunti;  //idem
		public BrepSolid (IFCStructElement iele, double[][][][] points): base (iele)
		{
			geompunti = points;
			trasfpunti = null;
		}
		/// <summary>
		/// Results go to trasfpunti and geompunti is left as read. Only trasfrules is used; maprif
		/// and maptrasf are ignored.
		/// </summary>
		public override void GeometryTransform (ArrayList trasfrules, double[][] maprif, CartesianTranformation3D maptrasf)
		{
			//geompunti sono passati in locale

			int i, j;

			// A non-null trasfpunti means the transform already ran, so repeated calls do no work.
			if (trasfpunti != null) 
			{
				return;
			}
			double[] ploc;
			trasfpunti = new double[geompunti.Length][][][];
			for (i = 0; i < geompunti.Length; i++) 
			{
				trasfpunti [i] = new double[geompunti [i].Length][][];
				for (j = 0; j < geompunti [i].Length; j++) 
				{
					trasfpunti [i] [j] = new double[geompunti [i] [j].Length][];
					for (int k = 0; k < geompunti [i] [j].Length; k++) 
					{
						// Each stored point goes through IFCin.P3D before the trasfrules transform
						// writes it into a fresh three-element array.
						ploc = IFCin.P3D (geompunti [i] [j] [k]);
						trasfpunti [i] [j] [k] = new double[3];
						IFCin.Trasf3D (trasfrules, ploc, ref trasfpunti [i] [j] [k]);
					}
				}
			}
		}
	}
	/// <summary>
	/// An extruded profile made of the base contours, their axis placement matloc, the bounding-box
	/// centre of the base and the extrusion vector delta.
	/// </summary>
	public class SweptSolid: SolidGeometry
	{
		private ifcObj tipelestrutt;
		public double[][][] contobase;  //in locale ,area, contorni, punti
		public double[] centrobase; //centro (in piano)
		public double[][] matloc; //axis2Placement
		public double[] delta; //estrusione
		public SweptSolid (IFCStructElement iele, double[][][] polyline, double[] dirextr, double lung,double[][] axis): base (iele)
		{
			tipelestrutt = iele.tipele;
			matloc = axis;
			contobase = new double[polyline.Length][][];
			double[] Pmin, Pmax;
			int i, j, d, l, k;
			Pmin = new double[2] {1.0e20,1.0e20 };
			Pmax = new double[2] { -1.0e20, -1.0e20 };
			for (i = 0; i < polyline.Length; i++) 
			{
				contobase [i] = new double[polyline [i].Length][];
				for (j = 0; j < polyline [i].Length; j++) 
				{
					// Each point becomes [x, y, 0, w], where w is the point's third input value.
					// Slot 2 is the z that later transforms fill, and slot 3 travels with the
					// point.
					contobase [i] [j] = new double[4] { polyline [i] [j] [0], polyline [i] [j] [1], 0, polyline [i] [j] [2] };
					for (k = 0; k < 2; k++) 
					{
						if (contobase [i] [j] [k] < Pmin [k]) 
						{
							Pmin [k] = contobase [i] [j] [k];
						}
						if (contobase [i] [j] [k] > Pmax [k]) 
						{
							Pmax [k] = contobase [i] [j] [k];
						}
					}
				}
			}
			// Centre of the x-y bounding box over all contours; for example, points (0,0) and
			// (4,2) give (2,1,0). With no points, the ±1e20 starting bounds cancel and the centre
			// is (0,0,0).
			centrobase = new double[3] {0.5*(Pmin[0]+Pmax[0]),0.5*(Pmin[1]+Pmax[1]),0};
			// The extrusion vector is direction times length; for example, (0,0,1) and 3 give
			// (0,0,3). Later code reads delta[0..2], so dirextr needs at least three entries.
			d = dirextr.Length;
			delta = new double[d];
			for (l = 0; l < d; l++) 
			{
				delta [l] = dirextr [l] * lung;
			}
		}
		public override void GeometryTransform (ArrayList trasfrules, double[][] maprif, CartesianTranformation3D maptrasf)
		{
			//trasforma in globale

			double[] v1=MyUtil.IniVett (3, 0), v2 = MyUtil.IniVett (3, 0);
			// globalrif marks geometry already in global coordinates; without this check a second
			// call would apply the whole chain again.
			if (globalrif== true) 
			{
				return;
			}
			for (int i = 0; i < contobase.Length; i++) 
			{
				// j holds the contour length and k walks its points.
				for (int j = contobase [i].Length, k = 0; k < j; k++) 
				{
					for (int l = 0; l < 2; l++) 
					{
						v1 [l] = contobase [i] [k] [l];
					}
					v1 [2] = 0;
					// Step one maps the planar point (x, y, 0) through matloc. The source is
					// copied into v1 so that the input and output arrays are distinct.
					IFCin.Trasf3D (v1, matloc, ref v2);
					for (int m = 0; m < 3; m++) 
					{
						contobase [i] [k] [m] = v2 [m];
					}
					// Step two runs only when there is a mapping reference: maprif first, then
					// maptrasf if given. maptrasf is never applied without maprif.
					if (maprif != null) 
					{
						for (int m = 0; m < 3; m++) 
						{
							v1 [m] = contobase [i] [k] [m];
						}
						IFCin.Trasf3D (v1, maprif, ref v2);
						if (maptrasf != null) 
						{
							maptrasf.Apply (ref v2);
						}
						for (int m = 0; m < 3; m++) 
						{
							contobase [i] [k] [m] = v2 [m];
						}
						// The fourth slot is multiplied by the mapping scale only when that scale
						// exceeds 1; for example, scala 2 turns 0.5 into 1.0. Scales of 1 or less
						// leave it unchanged.
						if (maptrasf != null && maptrasf.scala > 1)
						{
							contobase [i] [k] [3] *= maptrasf.scala;
						}
					}
					for (int m = 0; m < 3; m++) //va riportato il centro in riferimento globale per poter applicare ifcobjectplacement
					{
						v1 [m] = contobase [i] [k] [m];
					}
					IFCin.Trasf3D (trasfrules, v1, ref v2);
					for (int m = 0; m < 3; m++) 
					{
						contobase [i] [k] [m] = v2 [m];
					}
				}
			}
			// The centre follows the same three-step chain as the contour points, starting from
			// its planar x and y with z forced to 0.
			for (int m = 0; m < 2; m++) 
			{
				v1 [m] = centrobase [m];
			}
			v1 [2] = 0;
			IFCin.Trasf3D (v1, matloc, ref centrobase);
			if (maprif != null) 
			{
				for (int m = 0; m < 3; m++) 
				{
					v1 [m] = centrobase [m];
				}
				IFCin.Trasf3D (v1, maprif, ref centrobase);
				if (maptrasf != null) 
				{
					maptrasf.Apply (ref centrobase);
				}
			}
			for (int m = 0; m < 3; m++) 
			{
				v1 [m] = centrobase [m];
			}
			IFCin.Trasf3D (trasfrules, v1, ref centrobase); 
			// delta is a vector, so it uses the direction transforms, which drop translations, in
			// the same order: matloc, then maprif and maptrasf, then trasfrules.
			double[] pdtrasf = new double[3] { 0,0,0 };
			for (int i = 0; i < 3; i++) 
			{
				v1 [i] = delta [i];
			}
			IFCin.Trasfdir3D (v1, matloc, ref pdtrasf);
			for (int i = 0; i < 3; i++) 
			{
				delta [i] = pdtrasf [i];
			}
			if (maprif != null) 
			{
				for (int i = 0; i < 3; i++) 
				{
					v1 [i] = delta [i];
				}
				IFCin.Trasfdir3D (v1, maprif, ref pdtrasf);
				if (maptrasf != null) 
				{
					maptrasf.ApplyToDir (ref pdtrasf);
				}
				for (int i = 0; i < 3; i++) 
				{
					delta [i] = pdtrasf [i];
				}						
			}
			for (int i = 0; i < 3; i++) 
			{
				v1 [i] = delta [i];
			}
			IFCin.Trasfdir3D (trasfrules, v1, ref delta);
			// Set only after the contours, the centre and delta are all converted.
			globalrif = true;
			return;
		}
	}
	/// <summary>
	/// Pairs a solid with a local reference and a mapping transform; rifloc and cartrasf have the
	/// types that GeometryTransform takes as maprif and maptrasf.
	/// </summary>
	public class MappedSolid
	{
		public SolidGeometry solido; //op booleana
		public double[][] rifloc;// riferimento locale
		public CartesianTranformation3D cartrasf; //mapping
		public MappedSolid(SolidGeometry solele, CartesianTranformation3D ct, double[][] rif)
		{
			cartrasf = ct;
			solido = solele;
			rifloc = rif;
		}
	}
}
