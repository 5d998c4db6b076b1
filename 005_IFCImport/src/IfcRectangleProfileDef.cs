/*
 * Represents a solid rectangular profile by base and height, decoded from one input line. Base,
 * Altezza and StandardDolmenSez report scaled dimensions. CreaContoSezXY and Shape give unscaled
 * outlines centred on the origin: the first as a four-vertex loop with zero tags, the second as a
 * closed five-point 2D ring.
 */
using System;
using System.IO;
using System.Collections;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	internal class IfcRectangleProfileDef:IfcParametricProfileDef
		{
		private double bas;
		private double alt;

		public IfcRectangleProfileDef(int myOID,string t,string na,int irif,double b,double h):base(myOID,t,na,irif)
		{
		bas = b;
		alt = h;
		}
		public override double Base(double moltl)
			{
			return bas*moltl;
			}
		public override double Altezza(double moltl)
			{
			return alt*moltl;
			}
		public override Sezione StandardDolmenSez(double moltl,double moltan,int pmat)
			{
			return new SezioneRettangolare(pmat,bas*moltl,alt*moltl);
			}

		public override bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
		{
		conto = new double[1][][];
		conto[0] = new double[4][];
		// Halving the sizes centres the loop, which runs top-left, top-right, bottom-right,
		// bottom-left; bas 200 and alt 100 put the first vertex at (-100, 50).
		double b=bas/2;
		double h=alt/2;
		conto[0][0] = new double[3] {-b,h,0};
		conto[0][1] = new double[3] {b,h,0};
		conto[0][2] = new double[3] {b,-h,0};
		conto[0][3] = new double[3] {-b,-h,0};
		return true;
		}

		public static IfcRectangleProfileDef DecodeLine(StreamReader sr,string inpline)
		{
			ArrayList campiout = new ArrayList();
			int myOID = 0;
			campo[] cs =
				{
				campo.pntenum,		//ENUM
				campo.stringa,		// PROFILE NAME
				campo.OID,			// VALUES RIF OID
				campo.valore,	   // width (b)
				campo.valore	    // height (h)
				};

			if (IFCin.DecodeIfcCampi(sr,inpline,cs,ref  myOID,ref campiout))
				{
				return new IfcRectangleProfileDef(myOID,(string)campiout[0],(string)campiout[1],  (int)campiout[2], (double)campiout[3],(double)campiout[4]);
				}
			else return null;
			}

		#region aggiornamento
	
		/// <summary>
		/// Starts at the top-right corner and runs counterclockwise; index 4 repeats index 0 so the
		/// ring is explicitly closed.
		/// </summary>
		public override double[][][][] Shape()
			{
			double[][][][] shape = new double[1][][][];
			shape[0] = new double[1][][];
			shape[0][0] = new double[5][];
			for (int i=0;i<5;i++)
				{
				shape[0][0][i] = new double[2];
				}
			shape[0][0][0][0] = 0.5*bas;
			shape[0][0][0][1] = 0.5*alt;
			shape[0][0][1][0] = -0.5*bas;
			shape[0][0][1][1] = 0.5*alt;
			shape[0][0][2][0] = -0.5*bas;
			shape[0][0][2][1] = -0.5*alt;
			shape[0][0][3][0] = 0.5*bas;
			shape[0][0][3][1] = -0.5*alt;
			shape[0][0][4][0] = shape[0][0][0][0];
			shape[0][0][4][1] = shape[0][0][0][1];
		
			return shape;
			}
		#endregion aggiornamento
	}
}
