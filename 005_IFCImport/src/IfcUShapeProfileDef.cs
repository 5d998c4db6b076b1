/*
 * Represents a U profile by depth, flange width, web and flange thickness, two radii and a flange
 * slope, decoded from one input line. StandardDolmenSez builds a SezioneAC only when the radii and
 * the slope are negligible at the given scale. CreaContoSezXY traces the upper half from the outer
 * web corner across the top flange and back beneath it to the web, adding an arc pair for each
 * radius that reaches tollraggio. It then mirrors that half across the x axis into one closed
 * loop, and returns false if a MyGeomUtil rounding fails.
 */
using System;
using System.IO;
using System.Collections;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	
	internal class IfcUShapeProfileDef:IfcParametricProfileDef
		{
		private double depth;
		private double flangewidth;
		private double webthickness;
		private double flangethickness;
		private double filletradius;
		private double edgeradius;
		private double flangeslope;
		
		
		public IfcUShapeProfileDef(int myOID,string t,string na,int irif,
			double d,double fw,double wth,double fth,
			double fr,double er,double fs):base(myOID,t,na,irif)
		{
		depth = d;
		flangewidth = fw;
		webthickness = wth;
		flangethickness = fth;
		filletradius = fr;
		edgeradius = er;
		flangeslope = fs;

		}
		public override double Base(double moltl)
			{
			return flangewidth*moltl;
			}
		public override double Altezza(double moltl)
			{
			return depth*moltl;
			}
		public override Sezione StandardDolmenSez(double moltl,double moltan,int pmat)
			{
			Sezione ss = null;
			// Here the slope is compared by absolute value, and the scaled flange thickness fills
			// two consecutive arguments of the section.
			if (filletradius*moltl<tollraggio&&edgeradius*moltl<tollraggio&&Math.Abs(flangeslope*moltan)<tollslope)
				{
				 ss=new SezioneAC(pmat,this.Base(moltl),this.Altezza(moltl),moltl*flangethickness,moltl*flangethickness,moltl*webthickness);
				}
			return ss;
			}

		public override bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
			{
			// The web lies at x = -h and the flange tips at x = h, with y running from -b to b;
			// flangewidth 100 and depth 200 give h 50 and b 100.
			double h=0.5*flangewidth;
			double b=0.5*depth;
			double ss=webthickness;
			double tt=flangethickness;
			double r1=filletradius;
			double r2=edgeradius;
			double pend=moltan*flangeslope;
			ArrayList pout=new ArrayList();
			double[] p1,p2,p3,p4,p5,p6,p7,p8,p9,p10;

			p1=new double[3]{-h,b,0};
			pout.Add(p1);
			if(moltl*r2<tollraggio)
				{
				p2=new double[3]{h,b,0};
				pout.Add(p2);
				p3=new double[3]{h,b-tt+h*Math.Tan(pend),0};
				pout.Add(p3);
				}
			else
				{
				// With an edge radius, the top-right corner becomes an arc from p4, tagged r2, to
				// p5 on the tip face.
				p4=new double[3]{h-r2,b,r2};
				pout.Add(p4);
				p5=new double[3]{h,b-r2,0};
				pout.Add(p5);

				p8=new double[3];
				p9=new double[3];
				// Rounds the flange tip's inner edge with an arc from p8 to p9.
				if (!MyGeomUtil.Raccorda(r2,h,b-r2,h,b-tt+h*Math.Tan(pend),0,b-tt,ref p8,ref p9))
					return false;
				p8[2]=r2;
				pout.Add(p8);
				pout.Add(p9);
				}
			// The flange underside is a line through (0, b - tt) with slope tan(pend). At the tip
			// it has risen by h tan(pend), and at the inner web face it has dropped by (h - ss)
			// tan(pend).
			p10=new double[3]{-h+ss,b-tt-(h-ss)*Math.Tan(pend),0};
			if(moltl*r1<tollraggio)
				{
				pout.Add(p10);
				}
			else
				{
				p6=new double[3];
				p7=new double[3];
				// The fillet joins the underside, starting from (0, b - tt), to the inner web face
				// at x = -h + ss. p6 carries the negative radius, unlike the edge arcs.
				if (!MyGeomUtil.Raccorda(r1,0,b-tt,p10[0],p10[1],-h+ss,0,ref p6,ref p7))
					return false;
				p6[2]=-r1;
				pout.Add(p6);
				pout.Add(p7);
				}
			// creo il conto sezione 
			int n=pout.Count;
			conto = new double[1][][];
			conto[0]=new double[2*n][];
			for (int i=0;i<n;i++)
				{
				conto[0][i]=(double[])pout[i];
				}
			// Mirrors the points in reverse order with y negated, which closes the lower half
			// without breaking the direction of travel; each radius tag moves to the vertex where
			// the mirrored arc starts.
			for (int i=0;i<n;i++)
				{
				conto[0][n+i] = new double[3] ;
				conto[0][n+i][0] = conto[0][n-i-1][0];
				conto[0][n+i][1] =-conto[0][n-i-1][1];
				conto[0][n+i][2] = (i<n-1) ? conto[0][n-i-2][2] : 0;
				}
		return true;
		}
		public static IfcUShapeProfileDef DecodeLine(StreamReader sr,string inpline)
			{
			ArrayList campiout = new ArrayList();
			int myOID = 0;
			campo[] cs =
				{
				campo.pntenum,		//ENUM
				campo.stringa,		// PROFILE NAME
				campo.OID,			// VALUES RIF OID
				campo.valore,	   // depth (d)
				campo.valore,	    // flangewidth (fw)
				campo.valore,	  // webthickness (wth)
				campo.valore,		// flangethickness (fth)
				campo.valore,	   // filletradius (fr)
				campo.valore,	    // edgeradius (er)
				campo.valore		// flangeslope(fs)
				};

			if (IFCin.DecodeIfcCampi(sr,inpline,cs,ref  myOID,ref campiout))
				{
				return new IfcUShapeProfileDef(myOID,(string)campiout[0],(string)campiout[1],  (int)campiout[2], (double)campiout[3],(double)campiout[4],(double)campiout[5],(double)campiout[6],(double)campiout[7],(double)campiout[8],(double)campiout[9]);
				}
			else return null;
			}
		
		}
	}
