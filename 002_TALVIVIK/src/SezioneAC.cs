/*
 * Describes a channel (C) cross-section for the shared Sezione code. The thicknesses go to the
 * base constructor with the right-wall slot fixed at 0. Calgeo derives the area and inertia values
 * from Base, Altezza and the wall thicknesses, and CreaContorno returns the outline as one loop.
 * Only the short constructor runs Calgeo; the long one takes areas and inertias from the caller
 * and computes nothing.
 */
using MyUtils;

namespace TALVIVIK
{
    public class SezioneAC : Sezione
    {
        /// <summary>
        /// Does not call Calgeo, so the areas and inertias passed in are not recomputed here.
        /// </summary>
        public SezioneAC(int pmat, double b, double h, double spesup, double speinf, double spesx, double a1, double a2, double a3, double iner1, double iner2, double iner3) : 
            base(pmat, "C", b, h, spesup, 0, speinf, spesx, a1, a2, a3, iner1, iner2, iner3)
        {
        }

        public SezioneAC(int pmat, double b, double h, double spesup, double speinf, double spesx) :
            base(pmat, "C", b, h, spesup, 0, speinf, spesx, 0, 0, 0, 0, 0, 0) 
        {
            // Calgeo runs in the constructor body, after the base constructor has set Base,
            // Altezza and the thicknesses it reads.
            Calgeo();
        }

        public override void Calgeo()
        {
            // Vertices 0–4 trace the outer rectangle, with its top edge at y = 0 and y growing
            // upward. Vertices 5–9 trace the inner void, and 10 returns to the start, so the void
            // is joined along the 4–5 segment. With spe2 = 0 the void reaches x = Base, and the
            // channel opens to the right.
            double[] vx = MyUtil.IniVett(11, 0);
            double[] vy = MyUtil.IniVett(11, 0);
            double xg = 0;
            double yg = 0;

            vx[0] = 0;
            vy[0] = -Altezza;
            vx[1] = 0;
            vy[1] = 0;
            vx[2] = Base;
            vy[2] = 0;
            vx[3] = Base;
            vy[3] = -Altezza;
            vx[4] = vx[0];
            vy[4] = vy[0];
            vx[5] = spe4;
            vy[5] = spe3 - Altezza;
            vx[6] = Base - spe2;
            vy[6] = spe3 - Altezza;
            vx[7] = Base - spe2;
            vy[7] = -spe1;
            vx[8] = spe4;
            vy[8] = -spe1;
            vx[9] = vx[5];
            vy[9] = vy[5];
            vx[10] = vx[0];
            vy[10] = vy[0];

            // inerzi fills area[0], the centroid, inerzia[2] and inerzia[1] from the polygon.
            // area[0] is then replaced by the closed form below, while both inertias are kept.
            inerzi(11, vx, vy, ref area[0], ref xg, ref yg, ref inerzia[2], ref inerzia[1]);
            // area[1] holds the full-height webs and area[2] the full-width flanges, so together
            // they count the corners twice; area[0] adds only the web between the flanges.
            // Example: Base 10, Altezza 20, spe1 = spe3 = 1, spe4 = 2, spe2 = 0 gives area[2] =
            // 20, area[1] = 40 and area[0] = 20 + 18·2 = 56.
            area[1] = Altezza * (spe2 + spe4);
            area[2] = Base * (spe1 + spe3);
            area[0] = Base * (spe1 + spe3) + (Altezza - (spe1 + spe3)) * (spe2 + spe4);
            // Plate lengths are measured to the wall midlines. The vertical plates (spe2, spe4)
            // use Altezza less half the horizontal thicknesses, and the horizontal plates (spe1,
            // spe3) use Base less half the vertical ones.
            double yflange = Altezza - (spe1 + spe3) / 2;
            
            double xflange = Base - (spe2 + spe4) / 2;
            // The torsion constant is summed plate by plate with Fjtors; here the spe2 term has
            // zero thickness.
            inerzia[0] = Fjtors(xflange, spe1) + Fjtors(xflange, spe3) + Fjtors(yflange, spe2) + Fjtors(yflange, spe4);
        }

        public override string LabelTipo()
        {
            // Base 10 and Altezza 20 give "C 100 x 200".
            double bb = (this.Base) * 10;

            return "C " + bb.ToString() + " x " + (Altezza * 10).ToString();
        }

        public double SpeSup
        {
            get
            {
                return this.spe1;
            }
        }

        public double SpeInf
        {
            get
            {
                return this.spe3;
            }
        }

        public double SpeSx
        {
            get
            {
                return this.spe4;
            }
        }
        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            // Coordinates are stored as [component][loop][vertex][x, y] around the centre of the
            // bounding rectangle, not the centroid. From vertex 0 to 7 they run (b, −h), (−b, −h),
            // then up through the inner corners to (b, h). This puts the web of width SpeSx on the
            // +x side, with the opening toward −x.
            this.numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[1][][];
            ContornoLocale[0][0] = new double[8][];

            for (int i = 0; i < 8; i++)
            {
                ContornoLocale[0][0][i] = new double[2];
            }
            double h = Altezza / 2;
            double b = Base / 2;

            ContornoLocale[0][0][7][1] = h;
            ContornoLocale[0][0][7][0] = b;
            ContornoLocale[0][0][6][1] = h;
            ContornoLocale[0][0][6][0] = -b;
            ContornoLocale[0][0][5][1] = h - SpeSup;
            ContornoLocale[0][0][5][0] = -b;
            ContornoLocale[0][0][4][1] = h - SpeSup;
            ContornoLocale[0][0][4][0] = b - SpeSx;
            ContornoLocale[0][0][3][1] = -h + SpeInf;
            ContornoLocale[0][0][3][0] = b - SpeSx;
            ContornoLocale[0][0][2][1] = -h + SpeInf;
            ContornoLocale[0][0][2][0] = -b;
            ContornoLocale[0][0][1][1] = -h;
            ContornoLocale[0][0][1][0] = -b;
            ContornoLocale[0][0][0][1] = -h;
            ContornoLocale[0][0][0][0] = b;
            return true;
        }
    }
}
