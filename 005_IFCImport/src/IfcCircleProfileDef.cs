/*
 * Represents a solid circular profile by a single radius, decoded from one input line.
 * StandardDolmenSez turns it into a circular section of scaled diameter. CreaContoSezXY gives one
 * loop of four quadrant points tagged with the radius. Shape gives a closed nine-point octagon in
 * 2D.
 */
using System;
using System.IO;
using System.Collections;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	internal class IfcCircleProfileDef:IfcParametricProfileDef
	
	{
		private double raggio;

		public IfcCircleProfileDef(int myOID,string t,string na,int irif,double r):base(myOID,t,na,irif)
			{
			raggio = r;
			}

	    public static IfcCircleProfileDef DecodeLine(StreamReader sr,string inpline)
		{
			ArrayList campiout = new ArrayList();
			int myOID = 0;
			campo[] cs =
				{
				campo.pntenum,	//ENUM
				campo.stringa,	// PROFILE NAME
				campo.OID,		// VALUES RIF OID
				campo.valore,  // RAGGIO
				};

			if (IFCin.DecodeIfcCampi(sr,inpline,cs,ref  myOID,ref campiout))
				{
				return new IfcCircleProfileDef(myOID,(string)campiout[0],(string)campiout[1],  (int)campiout[2], (double)campiout[3]);
				}
			else return null;
		}

		public  double Raggio
			{
			get { return raggio; }
			}
		public override Sezione StandardDolmenSez(double moltl,double moltan,int pmat)
			{
			// Passes the diameter scaled by moltl, so radius 50 at moltl 0.001 gives 0.1.
			return new SezioneCircolare(pmat,2*raggio*moltl);
			}

		public override bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
			{
			conto = new double[1][][];
			conto[0] = new double[4][];
			conto[0][0] = new double[3] {-raggio,0,raggio};
			conto[0][1] = new double[3] { 0,raggio,raggio};
			conto[0][2] = new double[3] {raggio,0,raggio};
			conto[0][3] = new double[3] { 0,-raggio,raggio};
			return true;
			}

		#region aggiornamento
		/// <summary>
		/// Octagon point i lies at i times 45 degrees and is stored at index 7 minus i. Index 0
		/// therefore holds the 315 degree point and the indices run clockwise. Index 8 copies index
		/// 0 to close the ring, and the coordinates are unscaled.
		/// </summary>
		public override double[][][][] Shape()
			{
			double[][][][] shape = new double[1][][][];
			shape[0] = new double[1][][];
			shape[0][0] = new double[9][];
			for (int i=0;i<9;i++)
				{
				shape[0][0][i] = new double[2];
				}
			for (int i=0;i<8;i++)
				{
				shape[0][0][7-i][0] = raggio*Math.Cos(i*Math.PI/4);
				shape[0][0][7-i][1] = raggio*Math.Sin(i*Math.PI/4);
				}
			shape[0][0][8][0] = shape[0][0][0][0];
			shape[0][0][8][1] = shape[0][0][0][1];
			return shape;
			}
		#endregion aggiornamento
    }
}
