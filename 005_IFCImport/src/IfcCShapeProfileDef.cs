/*
 * Models a parametric C profile read from IFC, with depth, width, wall thickness, girth and inner
 * fillet radius. StandardDolmenSez maps it to a SezioneAC only when girth and fillet are
 * negligible, and otherwise returns null. CreaContoSezXY builds its outline as one closed vertex
 * list centred on the origin.
 */
using System.Collections;
using TALVIVIK;

//#IfcCShapeProfileDef= IFCCSHAPEPROFILEDEF(.AREA.,'EAC_100X200X10',$,100.,200.,10.,0.,$);
namespace IFCImport
{
    class IfcCShapeProfileDef : IfcParametricProfileDef
    {
        private double depth, width;
        private double wallthickness, girth, intfilletradius;
        /*
        Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   Area, Curve
        string Name */

        // Costuttore nuovo
        public IfcCShapeProfileDef(int myOID, string t, string na, int irif, double d, double w, double wth, double gr,
            double ifr)
            :
            base(myOID, t, na, irif)
        {
            this.depth=d;			//longlegX,depth ->An
            this.width=w;			//longlegY, width->Ab
            this.wallthickness = wth;
            this.girth = gr;
            this.intfilletradius = ifr;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            // Only a section whose girth and fillet, after scaling by moltl, fall within the
            // tolerances is converted. Null signals that no standard section applies.
            if (this.girth * moltl > Sezione.toll)
            {
                return null;
            }
            if (this.intfilletradius * moltl > tollraggio)
            {
                return null;
            }
            // One scaled thickness is passed three times, for every wall part, because the IFC
            // profile carries a single wall thickness.
            double t = moltl * this.wallthickness;

            Sezione s = new SezioneAC(pmat, this.width * moltl, this.depth * moltl, t, t, t);
            
            return s;
        }

        /// <summary>
        /// Coordinates stay in profile units, with no scaling by moltl or moltan, and are centred
        /// through halfw and halfd. Each vertex is {x, y, r}, where a nonzero r on a point marks an
        /// arc starting there: -fr on the inner corners and spessfillet (fr+t) on the outer ones.
        /// </summary>
        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto) 
        {
            double halfw = 0.5 * this.width, halfd = 0.5 * this.depth;
            double girth;
            double fr;
            double t;
            double spessfillet;
            girth = this.girth;
            fr = this.intfilletradius;
            t = this.wallthickness;
            spessfillet = fr + t;

            // Points 0-7 trace the inner corners and points 8-19 the outer edge with both lips.
            // For example, width 100, depth 200, t 10, fr 0 and girth 30 give (40,90) as point 0
            // and (40,-70) as point 8.
            conto = new double[1][][];
            conto[0] = new double[20][];
            conto[0][  0] = new double[]{halfw-t,halfd-t-fr ,-fr};
            conto[0][  1] = new double[]{halfw-t-fr,halfd-t ,0 };
            conto[0][  2] = new double[]{-halfw+t+fr,halfd-t,-fr};
            conto[0][  3] = new double[]{-halfw+t,halfd-t-fr,0};
            conto[0][  4] = new double[]{-halfw+t,-halfd+t+fr,-fr};
            conto[0][  5] = new double[]{-halfw+t+fr,-halfd+t,0};
            conto[0][  6] = new double[]{halfw-t-fr,-halfd+t,-fr};
            conto[0][  7] = new double[]{halfw-t,-halfd+t+fr,0};

            conto[0][  8] = new double[]{halfw-t,-halfd+girth,0};
            conto[0][  9] = new double[]{halfw,-halfd+girth,0};
            conto[0][ 10] = new double[]{halfw,-halfd+spessfillet,spessfillet};
            conto[0][ 11] = new double[]{halfw-spessfillet,-halfd,0};
            conto[0][ 12] = new double[]{-halfw+spessfillet,-halfd,spessfillet};
            conto[0][ 13] = new double[]{-halfw,-halfd+spessfillet,0};
            conto[0][ 14] = new double[]{-halfw,halfd-spessfillet,spessfillet};
            conto[0][ 15] = new double[]{-halfw+spessfillet,halfd,0};
            conto[0][ 16] = new double[]{halfw-spessfillet,halfd,spessfillet};
            conto[0][ 17] = new double[]{halfw,halfd-spessfillet,0};
            conto[0][ 18] = new double[]{halfw,halfd-girth,0};
            conto[0][ 19] = new double[]{halfw-t,halfd-girth,0};

            return true;
        }

        public static IfcCShapeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // Nine fields: type, name, a reference OID passed to the base as irif, then depth,
            // width, wall thickness, girth and fillet radius in that order.
            if (IFCin.DecodeIfcCampi(sr, inpline, 
                    new campo[]
				    {	
					    campo.pntenum, campo.stringa, campo.OID, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore,campo.valore
				    },
                    ref myOID, ref vv))
            {
                return new IfcCShapeProfileDef(myOID, (string)vv[0], (string)vv[1],  (int)vv[2],
                    (double)vv[3], (double)vv[4], (double)vv[5], (double)vv[6], (double)vv[7]);
            }
            else
                return null;
        }
    }
}
