/*
 * Represents a hollow circular profile by its outer radius and wall thickness, decoded from one
 * input line by DecodeLine. Base and Altezza report a scaled size. StandardDolmenSez maps the
 * profile to a circular tube section. CreaContoSezXY produces an outer and an inner loop of
 * vertices, each tagged with a radius.
 */
using System;
using System.IO;
using System.Collections;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	internal class IfcCircleHollowProfileDef:IfcParametricProfileDef
		{
		private double raggio;
		private double thickness;

		public IfcCircleHollowProfileDef(int myOID,string t,string na,int irif,double r,double th):base(myOID,t,na,irif)
		{
		raggio = r;
		thickness = th;
		}

		/// <summary>
		/// Returns the radius, not the diameter, scaled by moltl; Altezza does the same, so both
		/// give 50 for a radius of 50 at moltl 1.
		/// </summary>
		public override double Base(double moltl)
			{
			return raggio*moltl;
			}
		public override double Altezza(double moltl)
			{
			return raggio*moltl;
			}

		public override Sezione StandardDolmenSez(double moltl,double moltan,int pmat)
			{
		// Both arguments are diameters scaled by moltl: radius 50, thickness 5 and moltl 1 give
		// 100 and 90.
		return new SezioneTuboCircolare(pmat,2*raggio*moltl,2*moltl*(raggio-thickness));
			}


		public static IfcCircleHollowProfileDef DecodeLine(StreamReader sr,string inpline)
			{
			ArrayList campiout = new ArrayList();
			int myOID = 0;
			campo[] cs =
				{
				campo.pntenum,		//ENUM
				campo.stringa,		// PROFILE NAME
				campo.OID,			// VALUES RIF OID
				campo.valore,	   // RAGGIO
				campo.valore	    // THICKNESS
				};

			if (IFCin.DecodeIfcCampi(sr,inpline,cs,ref  myOID,ref campiout))
				{
				return new IfcCircleHollowProfileDef(myOID,(string)campiout[0],(string)campiout[1],  (int)campiout[2], (double)campiout[3],(double)campiout[4]);
				}
			else return null;
			}
		public  double Raggio
		{
		get { return raggio; }
		}
		public double Spessore
			{
			get { return thickness; }
			}
		/// <summary>
		/// Loop 0 visits the left, top, right and bottom points of the outer circle with the radius
		/// as third value. Loop 1 visits the inner circle in the opposite direction with the inner
		/// radius negated. The coordinates are not scaled by moltl.
		/// </summary>
		public override bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
		{
		conto=new double[2][][];
		conto[0]=new double[4][];
		conto[0][0] = new double[3] {-raggio,0,raggio};
		conto[0][1] = new double[3] { 0,raggio,raggio};
		conto[0][2] = new double[3] {raggio,0,raggio};
		conto[0][3] = new double[3] { 0,-raggio,raggio};

		conto[1]=new double[4][];
		double iraggio=raggio-thickness;
		conto[1][0] = new double[3] {-iraggio,0,-iraggio};
		conto[1][1] = new double[3] { 0,-iraggio,-iraggio};
		conto[1][2] = new double[3] {iraggio,0,-iraggio};
		conto[1][3] = new double[3] { 0,iraggio,-iraggio};
		return true;
		}

		}
	}
