/*
 * Models an L (angle) section with a bottom leg of thickness spe1 and a vertical leg of thickness
 * spe2; the other two thickness slots are passed as 0. Calgeo computes the area splits, polygon
 * inertias and a torsion constant from Base, Altezza and these two thicknesses. CreaContorno
 * returns a single six-vertex outline. Only the short constructor runs Calgeo.
 */
using MyUtils;

namespace TALVIVIK
{
    public class SezioneAL : Sezione
    {
        /// <summary>
        /// speinf goes in the first thickness slot and spesx in the second, which is why SpeInf
        /// reads spe1 and SpeSx reads spe2.
        /// </summary>
        public SezioneAL(int pmat, double b, double h, double speinf, double spesx, double a1, double a2, double a3, double iner1, double iner2, double iner3) :
             base(pmat, "L", b, h,speinf, spesx, 0, 0, a1, a2, a3, iner1, iner2, iner3) 
        {
        }

        public SezioneAL(int pmat, double b, double h, double speinf, double spesx) :
            base(pmat, "L", b, h, speinf, spesx, 0,0,0,0,0, 0, 0,0) 
        {
            Calgeo();
        }

        public override void Calgeo()
        {
            double sofinf = this.spe1;
            double sofsx = this.spe2;
            double xg = 0;
            double yg = 0;
            double ysup;
            double xdx;

            double[] vx = MyUtil.IniVett(11, 0);
            double[] vy = MyUtil.IniVett(11, 0);
            

            // The inner rectangle (5–9) is cut from the outer one (0–4) and spans x = sofsx to
            // Base and y = sofinf − Altezza to 0. What remains is a full-width bottom leg of
            // height sofinf and a full-height left leg of width sofsx.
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
            vx[5] = sofsx;
            vy[5] = sofinf - Altezza;
            vx[6] = Base;
            vy[6] = sofinf - Altezza;
            vx[7] = Base;
            vy[7] = 0;
            vx[8] = sofsx;
            vy[8] = 0;
            vx[9] = vx[5];
            vy[9] = vy[5];
            vx[10] = vx[0];
            vy[10] = vy[0];

            // Only inerzia[1] and inerzia[2] from inerzi are kept; area[0] is recomputed just
            // after.
            inerzi(11, vx, vy, ref area[0], ref xg, ref yg, ref inerzia[2], ref inerzia[1]);
            // Example: Base 10, Altezza 20, sofinf 1, sofsx 2 gives area[1] = 40, area[2] = 10 and
            // area[0] = 10 + 19·2 = 48, with the corner counted once.
            area[1] = Altezza * sofsx;
            area[2] = Base * sofinf;
            area[0] = Base * sofinf + (Altezza - sofinf) * sofsx;

            // Each leg is measured to the other leg's midline. The same four-term Fjtors sum as in
            // the channel is used, with two thicknesses at 0.
            ysup = Altezza - sofinf / 2;
            xdx = Base - sofsx / 2;
            inerzia[0] = Fjtors(xdx,0) + Fjtors(xdx, sofinf) + Fjtors(ysup, 0) + Fjtors(ysup, sofsx);
            }

        public override string LabelTipo()
        {
            // Base 10 and Altezza 20 give "L 100 x 200".
            double bb = (this.Base * 10);

            return "L " + bb.ToString() + " x " + (this.Altezza * 10).ToString();
        }

        public double SpeInf
        {
            get
            {
                return this.spe1;
            }
        }

        public double SpeSx
        {
            get
            {
                return this.spe2;
            }
        }

       
        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            // A single loop around the centre of the bounding rectangle runs from (b, −h) to (−b,
            // −h), up to the top of the bottom leg, across to b − SpeSx and up to (b, h). This
            // places the vertical leg of width SpeSx on the +x side.
            this.numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[1][][];
            ContornoLocale[0][0] = new double[6][];            

            for (int i = 0; i < 6; i++)
            {
                ContornoLocale[0][0][i] = new double[2];
            }
            double h = Altezza / 2,
                b = Base / 2;
            ContornoLocale[0][0][0][1] = -h;
            ContornoLocale[0][0][0][0] = b;
            ContornoLocale[0][0][1][1] = -h;
            ContornoLocale[0][0][1][0] = -b;
            ContornoLocale[0][0][2][1] = -h + SpeInf;
            ContornoLocale[0][0][2][0] = -b;
            ContornoLocale[0][0][3][1] = -h + SpeInf;
            ContornoLocale[0][0][3][0] = b - SpeSx;
            ContornoLocale[0][0][4][1] = h;
            ContornoLocale[0][0][4][0] = b - SpeSx;
            ContornoLocale[0][0][5][1] = h;
            ContornoLocale[0][0][5][0] = b;
            return true;
        }


    }

}
