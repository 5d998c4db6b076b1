/*
 * Models a parametric I (double-T) profile from IFC, with overall width and depth, web and flange
 * thickness and fillet radius. It can be turned into a SezioneADoppioT, drawn as a closed outline
 * by CreaContoSezXY, or matched against a profile library by Trova. Base, Altezza and the
 * thickness properties expose its dimensions.
 */
using System;
using System.Collections;
using TALVIVIK;

//#IfcIShapeProfileDef= IFCISHAPEPROFILEDEF(.AREA.,'EA_100X200X10',$,100.,200.,10.,10.,0.);
namespace IFCImport
{
    class IfcIShapeProfileDef : IfcParametricProfileDef
    {
        private double overallwidth, overalldepth;
        private double webthickness, flangethickness, filletradius;
        /*
        Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   Area, Curve
        string Name */

        // Costuttore nuovo
        public IfcIShapeProfileDef(int myOID, string t, string na, int irif, double ow, double od,
            double wth, double fth, double fr ) :
            base(myOID, t, na, irif)
        {
            this.overallwidth = ow;
			this.overalldepth = od;			
			this.webthickness    = wth;
			this.flangethickness = fth;
			this.filletradius = fr;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            // Any fillet above tollraggio after scaling rules out the standard section and yields
            // null. The flange thickness is passed twice, once for each flange, because IFC gives
            // one value for both.
            if (this.filletradius * moltl > tollraggio)
            {
                return null;
            }
            return new SezioneADoppioT(pmat, moltl * this.overallwidth, moltl * this.overalldepth, 
                    moltl * this.overallwidth, moltl * this.flangethickness, moltl * this.webthickness, moltl * this.flangethickness);
        }

        public override double Base(double moltl)
        {
            return overallwidth * moltl;
        }
        public override double Altezza(double moltl)
        {
            return overalldepth * moltl;
        }

        public double SpessAla
        {
            get { return flangethickness; }
        }

        public double SpessAnima
        {
            get { return webthickness; }
        }

        public double Raggio
        {
            get { return filletradius; }
        }

        public static IfcIShapeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // Eight fields: type, name, reference OID, then overall width, overall depth, web
            // thickness, flange thickness and fillet radius.
            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.pntenum, campo.stringa, campo.OID, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore
				    },
                    ref myOID, ref vv))
            {
                return new IfcIShapeProfileDef(myOID, (string)vv[0], (string)vv[1], (int)vv[2], (double)vv[3],
                    (double)vv[4], (double)vv[5], (double)vv[6], (double)vv[7]);
            }
            else
                return null;
        }

        /// <summary>
        /// Coordinates stay in profile units, and moltl only decides which branch is used. With a
        /// scaled fillet above 0.001, a 16-point outline is built that carries -fra on the first
        /// point of each of the four web-flange arcs. Otherwise 13 straight-edged points are built.
        /// </summary>
        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto) 
        {
 
            double toll=0.001;
            double W=overallwidth;
            double H=overalldepth;
            double tw=this.webthickness;
            double tf=this.flangethickness;
            double fra=this.filletradius;
            

            conto = new double[1][][];
                    
            if (fra*moltl>toll){
                    conto[0] = new double[16][];
                    conto[0][ 0]= new double[]{ 0,0,0};
                    conto[0][ 1]= new double[]{ 0,tf,0};
                    conto[0][ 2]= new double[]{ 0.5*(W-tw)-fra,tf,-fra};
                    conto[0][ 3]= new double[]{ 0.5*(W-tw),tf+fra,0};
                    conto[0][ 4]= new double[]{ 0.5*(W-tw),H-tf-fra,-fra};
                    conto[0][ 5]= new double[]{ 0.5*(W-tw)-fra,H-tf,0};
                    conto[0][ 6]= new double[]{ 0,H-tf,0};
                    conto[0][ 7]= new double[]{ 0,H,0};
                    conto[0][ 8]= new double[]{ W,H,0};
                    conto[0][ 9]= new double[]{ W,H-tf,0};
                    conto[0][10]= new double[]{ 0.5*(W+tw)+fra,H-tf,-fra};
                    conto[0][11]= new double[]{ 0.5*(W+tw),H-tf-fra,0};
                    conto[0][12]= new double[]{ 0.5*(W+tw),tf+fra,-fra};
                    conto[0][13]= new double[]{ 0.5*(W+tw)+fra,tf,0};
                    conto[0][14]= new double[]{ W,tf,0};
                    conto[0][15]= new double[]{ W,0,0};

            }else {
                //WIRE
                    conto[0] = new double[13][];
                    // For example, W=100, H=200, tw=10 and tf=10 give
                    // (0,0),(0,10),(45,10),(45,190),(0,190),(0,200),(100,200) and back down the
                    // right side to (100,0).
                    conto[0][  0] = new double[]{0,0,0};
                    conto[0][  1] = new double[]{0,tf,0};
                    conto[0][  2] = new double[]{0.5*(W-tw),tf,0};
                    conto[0][  3] = new double[]{0.5*(W-tw),H-tf,0};
                    conto[0][  4] = new double[]{0,H-tf,0};
                    conto[0][  5] = new double[]{0,H,0};
                    conto[0][  6] = new double[]{W,H,0};
                    conto[0][  7] = new double[]{W,H-tf,0};
                    conto[0][  8] = new double[]{0.5*(W+tw),H-tf,0};
                    conto[0][  9] = new double[]{0.5*(W+tw),tf+fra,0};
                    conto[0][ 10] = new double[]{0.5*(W+tw) ,tf,0};
                    conto[0][ 11] = new double[]{W ,tf,0};
                    conto[0][ 12] = new double[]{W,0,0};
			}

            // The outline is built from the bottom-left corner, so subtracting half the width and
            // depth centres it. For a 100 by 200 section, (0,0) becomes (-50,-100).
            for (int i=0; i<conto[0].Length; i++){
                conto[0][i][0] -= 0.5*W;
                conto[0][i][1] -= 0.5*H;
            }
            return true;
        }

	    /// <summary>
	    /// Returns the first ProfArchI in ProfLib whose Base and Altezza match the scaled width and
	    /// depth within ProfArch.toll. The scaled web thickness, flange thickness and fillet radius
	    /// must also match a, e and r. Entries of other types are skipped, and null means no match.
	    /// </summary>
	    public ProfArchI Trova(double molt,  System.Collections.ArrayList ProfLib)
		{
			foreach (ProfArch p in ProfLib)
			{
				if (p is ProfArchI)
				{
					ProfArchI a = (ProfArchI) p;
					if (System.Math.Abs(molt*this.overallwidth-((ProfArch)a).Base)>ProfArch.toll) continue;
					if (Math.Abs(molt*this.overalldepth-((ProfArch)a).Altezza)>ProfArch.toll) continue;
					if (Math.Abs(molt*this.webthickness-a.a)>ProfArch.toll) continue;
					if (Math.Abs(molt*this.flangethickness-a.e)>ProfArch.toll) continue;
					if (Math.Abs(molt*this.filletradius-a.r)>ProfArch.toll) continue;

					return a;
				}
			}
			return null;
		}

        
    }

}
