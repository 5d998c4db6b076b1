/*
 * Represents a rectangular hollow profile by its outer size, wall thickness and inner and outer
 * corner radii, decoded from one input line. StandardDolmenSez returns a box section only when
 * both radii are negligible at the given scale. CreaContoSezXY builds an outer and an inner loop
 * whose corners are either sharp or tagged as arcs.
 */
using System;
using System.IO;
using System.Collections;
using Object = System.Object;
using TALVIVIK;
using MyUtils;

namespace IFCImport
{
	internal class IfcRectangleHollowProfileDef:IfcParametricProfileDef
		{
		private double xdim;
		private double ydim;
		private double wallthickness;
		private double innerradius;
		private double outerradius;

		public IfcRectangleHollowProfileDef(int myOID,string t,string na,int irif,double b,double h,double wth,double ir,double our):base(myOID,t,na,irif)
			{
			xdim = b;
			ydim = h;
			wallthickness = wth;
			innerradius = ir;
			outerradius = our;
			}
		public override double Base(double moltl)
			{
			return xdim*moltl;
			}
		public override double Altezza(double moltl)
			{
			return ydim*moltl;
			}
		public override Sezione StandardDolmenSez(double moltl,double moltan,int pmat)
			{
			Sezione ss = null;
			// Both scaled radii must stay under tollraggio (0.1). With innerradius 0.05,
			// outerradius 0.08 and moltl 1 a box section is built; any larger radius leaves ss
			// null.
			if (innerradius*moltl<tollraggio&&outerradius*moltl<tollraggio)
				{
				ss=new SezioneACassone(pmat,xdim*moltl,ydim*moltl,wallthickness*moltl);
				}
			return ss;
			}
		public override bool CreaContoSezXY(double moltl,double moltan,ref double[][][] conto)
			{
			conto=new double[2][][];
			// ESTERNO riempito
			double rV=outerradius;
			double rR=innerradius;
			double b=xdim/2;
			double h=ydim/2;
			// The inner half-extents subtract the wall once per side: xdim 200 and wallthickness
			// 10 give b 100 and ti 90.
			double ti=xdim/2-wallthickness;
			double hi=ydim/2-wallthickness;
			// Corners are rounded only above 0.0001 after scaling, far below tollraggio. A radius
			// of 0.05 at moltl 1 therefore still gives eight outer vertices here, while
			// StandardDolmenSez treats it as sharp. The coordinates themselves stay unscaled.
			if(moltl*rV>0.0001)
			{
				// Every second vertex carries rV, marking the start of a corner arc that ends at
				// the next vertex. The loop runs up the left side and then across the top.
				conto[0]=new double[8][];
				conto[0][0] = new double[3] {-b,-(h-rV),0};
				conto[0][1] = new double[3] {-b,  h-rV,rV};
				conto[0][2] = new double[3] {-(b-rV),h,0};
				conto[0][3] = new double[3] {  b-rV,h,rV};
				conto[0][4] = new double[3] {b,h-rV,0};
				conto[0][5] = new double[3] {b,-(h-rV),rV};
				conto[0][6] = new double[3] {b-rV,-h,0};
				conto[0][7] = new double[3] {-(b-rV),-h,rV};
			}
			else
			{
				conto[0]=new double[4][];
				conto[0][0] = new double[3] {-b,-h,0};
				conto[0][1] = new double[3] {-b,  h,0};
				conto[0][2] = new double[3] {  b,h,0};
				conto[0][3] = new double[3] {  b,-h,0};
			}
		//  INTERNO riempito
		if(moltl*rR>0.0001)
		{
			// The inner loop runs down the left side and then along the bottom, the opposite
			// direction to the outer loop, and it tags its arc starts with -rR.
			conto[1]=new double[8][];
			conto[1][0] = new double[3] {-ti,-(hi-rR),-rR};
			conto[1][1] = new double[3] {-(ti-rR),-hi,0};
			conto[1][2] = new double[3] {  ti-rR,-hi,-rR};
			conto[1][3] = new double[3] {ti,-(hi-rR),0};
			conto[1][4] = new double[3] {ti,  hi-rR,-rR};
			conto[1][5] = new double[3] {ti-rR,hi,0};
			conto[1][6] = new double[3] {-(ti-rR),hi,-rR};
			conto[1][7] = new double[3] {-ti,hi-rR,0};
		}
		else
		{
			conto[1]=new double[4][];
			conto[1][0] = new double[3] {-ti,-hi,0};
			conto[1][1] = new double[3] {ti,-hi,0};
			conto[1][2] = new double[3] {ti,  hi,0};
			conto[1][3] = new double[3] {-ti,hi,0};
		}
			return true;
			}

		public static IfcRectangleHollowProfileDef DecodeLine(StreamReader sr,string inpline)
			{
			ArrayList campiout = new ArrayList();
			int myOID = 0;
			campo[] cs =
				{
				campo.pntenum,		//ENUM
				campo.stringa,		// PROFILE NAME
				campo.OID,			// VALUES RIF OID
				campo.valore,	   // width (b)
				campo.valore,	    // height (h)
				campo.valore,	  // wallthickness
				campo.valore,		// innerradius
				campo.valore		// outerradius
				};

			if (IFCin.DecodeIfcCampi(sr,inpline,cs,ref  myOID,ref campiout))
				{
				return new IfcRectangleHollowProfileDef(myOID,(string)campiout[0],(string)campiout[1],  (int)campiout[2], (double)campiout[3],(double)campiout[4],(double)campiout[5],(double)campiout[6],(double)campiout[7]);
				}
			else return null;
		}
	}
}
