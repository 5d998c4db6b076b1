/*
 * Models a parametric L profile from IFC, with depth, width, thickness, fillet and edge radii and
 * leg slope. StandardDolmenSez returns a SezioneAL only for square-cornered, unsloped angles.
 * CreaContoSezXY builds the full outline, rounding corners through MyGeomUtil.Raccorda and finding
 * the inner corner with MyGeomUtil.IntersRettaRetta. DecodeLine reads the fields listed in the
 * shared static campi array.
 */
using System;
using System.Collections;
using TALVIVIK;
using MyUtils;


//#IfcLShapeProfileDef= IFCLSHAPEPROFILEDEF(.AREA.,'EA_100X200X10',$,100.,200.,10.,0.,$,$);
namespace IFCImport
{
    class IfcLShapeProfileDef : IfcParametricProfileDef
    {
        private double depth, width;
        private double thickness, filletradius, edgeradius;
        private double legslope;

        /*
        Padre=IfcProfileDef
        Parametri:
        int myOID
        string per   Area, Curve
        string Name */

        // Costuttore nuovo
        public IfcLShapeProfileDef(int myOID, string t, string na, int irif, double d, double w, 
            double th, double fr, double er, double ls)
            :
            base(myOID, t, na, irif)
        {
            this.depth=d;			//longlegX,depth ->An
            this.width=w;			//longlegY, width->Ab
            this.thickness=th;
            this.filletradius=fr;
            this.edgeradius=er;
            this.legslope=ls;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            Sezione s = null;

            // All three conditions must hold: fillet and edge radii below tollraggio, and slope
            // scaled by moltan below tollslope. Otherwise s stays null.
            if (this.filletradius * moltl < tollraggio && this.edgeradius * moltl < tollraggio
                                        && this.legslope * moltan < tollslope)
            {
                s = new SezioneAL(pmat, this.width * moltl, this.depth * moltl,
                    this.thickness * moltl, this.thickness * moltl);
            }
            return s;
        }

        /// <summary>
        /// Lengths stay in profile units, while the slope is scaled by moltan. The outline starts
        /// at the top-left corner, runs down the inside of the vertical leg, along the top of the
        /// horizontal leg and back along the bottom. A failed rounding or intersection returns
        /// false before conto is assigned, so the caller's array is left as it was. Example: width
        /// 100, depth 200, t 10, no radii or slope gives
        /// (-50,100),(-40,100),(-40,-90),(50,-90),(50,-100),(-50,-100).
        /// </summary>
        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            ArrayList contovertici = new ArrayList();
            double halfw = 0.5 * this.width, halfd = 0.5 * this.depth;
            double t = this.thickness;
            double ls = moltan * this.legslope;
            double fr = this.filletradius;
            double er = this.edgeradius;

            double[] a1, a2, a3, q1, q2, q3;

            double[] punta;
            int i,n;
            double[] p1 = new double[3]{-halfw,halfd,0};
            a1 = p1;
            contovertici.Add(a1);


            // Top end of the vertical leg's inner face, shifted by halfd*tan(ls) so that the face
            // passes through (-halfw+t, 0) at the given slope.
            double[] p2 = new double[3]{-halfw+t-halfd*Math.Tan(ls),halfd,0};
            a2=p2;
            if (er < tollraggio) {
                    contovertici.Add(a2);
            }
            else
            {                       // raccorado
                double[] i1 = new double[3], i2 = new double[3];
                // Raccorda rounds the corner at a2, between the top edge and the inner face, and
                // returns tangent points i1 and i2. i1 carries the positive edge radius as the arc
                // marker.
                if (!MyGeomUtil.Raccorda(er, a1[0], a1[1], a2[0], a2[1], -halfw + t, 0, ref i1, ref i2))
                {
                    return false;
                }
                else
                {
                    i1[2] = er;
                    contovertici.Add(i1);
                    contovertici.Add(i2);
                }
            }
            double[] p3 = MyUtil.IniVett(3, 0);
            a3 = p3;

            // The inner corner is where the vertical leg's inner face, through (-halfw+t,0), meets
            // the horizontal leg's inner face, through (0,-halfd+t), both tilted by ls. With ls
            // zero this gives (-halfw+t, -halfd+t).
            if (!MyGeomUtil.IntersRettaRetta(-halfw + t, 0, -halfw + t + halfd * Math.Tan(ls),
                             -halfd,
                             0, -halfd + t,
                             -halfw, -halfd + t +
                                  halfw * Math.Tan(ls),
                             ref a3[0], ref a3[1]))
            {
                return false;
            }
            if (fr < tollraggio)
            {
                contovertici.Add(a3);
            }
            else
            {                           // raccorado
                double[] i1 = new double[3], i2 = new double[3];
                if (!MyGeomUtil.Raccorda(fr,
                                          -halfw + t, 0,
                                          a3[0], a3[1],
                                          0, -halfd + t,
                                          ref i1, ref i2))
                {
                    return false;
                }
                else
                {
                    // The root fillet is marked with a negative radius, unlike the positive edge
                    // roundings.
                    i1[2] = -fr;
                    contovertici.Add(i1);
                    contovertici.Add(i2);
                }
            }
            // Faccio il resto del profilo
            punta = new double[3];
            // End of the horizontal leg's upper face at the right edge, lowered by halfw*tan(ls)
            // for the slope.
            punta[0] =  halfw;
            punta[1] = -halfd + t-halfw*Math.Tan(ls);

            q1=punta;

            punta = new double[3];
            punta[0] =  halfw;
            punta[1] = -halfd;

            q2 = punta;
            if (er < tollraggio)
            {
                contovertici.Add(q1);
            }
            else
            {                       // raccorado
                double[] i1 = new double[3], i2 = new double[3];
                if (!MyGeomUtil.Raccorda(er, 0, -halfd + t, q1[0], q1[1], q2[0], q2[1], ref i1, ref i2))
                {
                    return false;
                }
                else
                {
                    i1[2] = er;
                    contovertici.Add(i1);
                    contovertici.Add(i2);
                }
            }

            // The bottom-right and bottom-left corners close the outline and are added without
            // rounding.
            contovertici.Add(q2);

            punta = new double[3];
            punta[0] = -halfw;
            punta[1] = -halfd;
            q3 = punta;
            contovertici.Add(q3);
            n = contovertici.Count;

            conto = new double[1][][];
            conto[0] = new double[n][];
            for (i = 0; i < n; i++)
            {
                conto[0][i] = (double[])contovertici[i];
            }


            return true;

        }

        public static IfcLShapeProfileDef DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            ArrayList vv = new ArrayList();
            int myOID=0;

            // vv[3] to vv[8] map in order to depth, width, thickness, fillet radius, edge radius
            // and leg slope.
            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref myOID, ref vv))
            {
                return new IfcLShapeProfileDef(myOID, (string)vv[0], (string)vv[1], (int)vv[2],
                    (double)vv[3], (double)vv[4], (double)vv[5], (double)vv[6], (double)vv[7], (double)vv[8]);
            }
            else
                return null;
        }

        /// <summary>
        /// Base and Altezza scale the width and the depth by the given length multiplier.
        /// </summary>
        public override double Base(double lunghmolt)
        {
            return lunghmolt * width;
        }
        public override double Altezza(double lunghmolt)
        {
            return lunghmolt * depth;
        }

        // campi per lettura formato completo file STEP ARCHICAD
        private static campo[] campi =
			{	
				campo.pntenum, campo.stringa, campo.OID, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore
			};

    }
}
