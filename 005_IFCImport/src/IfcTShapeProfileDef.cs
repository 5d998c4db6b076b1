/*
 * Represents a T profile with a flange, a web, three rounding radii and two slopes, decoded from
 * one input line. StandardDolmenSez maps it to a plain T section only when every radius and slope
 * is negligible at the given scale. CreaContoSezXY builds the right half of the outline point by
 * point, inserting an arc pair wherever a scaled radius reaches tollraggio. It then mirrors that
 * half across the y axis to close one loop. A failed MyGeomUtil computation aborts the contour
 * with false.
 */
using System;
using System.IO;
using System.Collections;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	internal class IfcTShapeProfileDef:IfcParametricProfileDef
		{
		private double depth;
		private double flangewidth;
		private double webthickness;
		private double flangethickness;
		private double filletradius;
		private double flangeedgeradius;
		private double webedgeradius;
		private double webslope;
		private double flangeslope;

		public IfcTShapeProfileDef(int myOID,string t,string na,int irif,
			double d,double fw,double wth,double fth,double fr,
			double fer,double wer,double ws,double fs):base(myOID,t,na,irif)
			{
			depth = d;
			flangewidth = fw;
			webthickness = wth;
			flangethickness = fth;
			filletradius = fr;
			flangeedgeradius = fer;
			webedgeradius = wer;
			webslope = ws;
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
			// Any scaled radius above tollraggio or scaled slope above tollslope returns null; a
			// filletradius of 0.2 at moltl 1 is enough to reject the section.
			if (filletradius*moltl>tollraggio) return null;
			if (flangeedgeradius*moltl>tollraggio) return null;
			if (webedgeradius*moltl>tollraggio) return null;
			if (filletradius*moltl>tollraggio) return null;
			if (webslope*moltan>tollslope) return null;
			if (flangeslope*moltan>tollslope) return null;
			return new SezioneAT(pmat,Base(moltl),Altezza(moltl),moltl*flangethickness,moltl*webthickness);
			}
		public override bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
			{
			ArrayList pout=new ArrayList();
			// Here x runs across the flange and y along the depth. h is half the flange width, hh
			// a quarter of it and b half the depth, so flangewidth 200 and depth 300 give h 100,
			// hh 50 and b 150.
			double h=0.5*flangewidth;
			double hh=0.5*h;
			double b=0.5*depth;
			double ss=webthickness;
			double tt=flangethickness;
			// Math.Tan works in radians, so moltan has to bring the stored slopes into radians.
			double thweb=moltan*webslope;
			double thflange=moltan*flangeslope;
			double r1=flangeedgeradius;
			double r2=filletradius;
			double r3=webedgeradius;
			double[] p1,p2,p3,p4,p5,p6,p7,p8,p9,p10,p11, p12,p13;
			p1=new double[3]{h,b,0};
			pout.Add(p1);
			// p2 is where the sloped flange underside meets the flange tip. It sits above b - tt
			// by the slope over the distance hh between the tip and p5.
			p2=new double[3]{h,b-tt+hh*Math.Tan(thflange),0};
			if(moltl*r1<tollraggio)
				{
				pout.Add(p2);
				}
			else
				{
				p3=new double[3];
				p4=new double[3];
				// Returning false leaves the caller's conto untouched, because conto is assigned
				// only after every point has been found.
				if (!MyGeomUtil.Raccorda(r1,p1[0],p1[1],p2[0],p2[1],hh,b-tt,ref p3,ref p4))
					return false;
				p3[2]=r1;
				pout.Add(p3);
				pout.Add(p4);
				}
			p5=new double[3]{hh,b-tt,0};
			p6=new double[3]{0.5*ss,0,0};
			p7=new double[3]{0.5*ss+b*Math.Tan(thweb),b,0};
			p8=new double[3];
			// p8 is the corner where the flange underside meets the web face, taken as the
			// intersection of line p2-p5 with line p6-p7. If no intersection is found, the contour
			// is abandoned.
			if (!MyGeomUtil.IntersRettaRetta(p2[0],p2[1],p5[0],p5[1],p6[0],p6[1],p7[0],p7[1],ref p8[0],ref p8[1]))
				return false;
			if(moltl*r2<tollraggio)
				{
				pout.Add(p8);
				}
			else
				{
				p9=new double[3];
				p10=new double[3];
				if (!MyGeomUtil.Raccorda(r2,p5[0],p5[1],p8[0],p8[1],p6[0],p6[1],ref p9,ref p10))
					return false;
				p9[2]=-r2;
				pout.Add(p9);
				pout.Add(p10);
				}
			p11=new double[3]{0.5*ss-b*Math.Tan(thweb),-b,0};
			if(moltl*r3<tollraggio)
				{
				pout.Add(p11);
				}
			else
				{
				p12=new double[3];
				p13=new double[3];
				if (!MyGeomUtil.Raccorda(r3,p6[0],p6[1],p11[0],p11[1],0,-b,ref p12,ref p13))
					return false;
				p12[2]=r3;
				pout.Add(p12);
				pout.Add(p13);
				}
			// creo il conto sezione 
			int n=pout.Count;
			conto = new double[1][][];
			conto[0]=new double[2*n][];
			for (int i=0;i<n;i++)
				{
				conto[0][i]=(double[])pout[i];
				}
			// Mirrors in reverse order with x negated, so the left half continues the loop back to
			// the start; each radius tag moves to the vertex where the mirrored arc starts.
			for (int i=0;i<n;i++)
				{
				conto[0][n+i] = new double[3] ;
				conto[0][n+i][0] = -conto[0][n-i-1][0];
				conto[0][n+i][1] = conto[0][n-i-1][1];
				// With n 4, indices 4 to 7 mirror points 3, 2, 1 and 0 and take their tags from
				// points 2, 1 and 0, with the last tag set to 0.
				conto[0][n+i][2] = (i<n-1) ? conto[0][n-i-2][2] : 0;
				}

			return true;
			}
		public static IfcTShapeProfileDef DecodeLine(StreamReader sr,string inpline)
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
				campo.valore,	    // flangeedgeradius (fer)
				campo.valore,	 // webedgeradius (wer)
				campo.valore,	  // webslope (ws)
				campo.valore		// flangeslope(fs)
				};

			if (IFCin.DecodeIfcCampi(sr,inpline,cs,ref  myOID,ref campiout))
				{
				return new IfcTShapeProfileDef(myOID,(string)campiout[0],(string)campiout[1],  (int)campiout[2], (double)campiout[3],(double)campiout[4],(double)campiout[5],(double)campiout[6],(double)campiout[7],(double)campiout[8],(double)campiout[9],(double)campiout[10],(double)campiout[11]);
				}
			else return null;
			}
		}
}
