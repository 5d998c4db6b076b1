/*
 * Models a hollow rectangular section with its own wall thickness on each side, built on Sezione.
 * Calgeo fills the inherited area and inerzia arrays from Base, Altezza and the four thicknesses,
 * and CreaContorno builds outer and inner outlines centred on the origin. Only the
 * single-thickness constructor runs Calgeo.
 */
using System;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneACassone : Sezione
    {
        public SezioneACassone(int pmat, double b, double h, double spesup, double spedx, double speinf, double spesx,
                                    double a1, double a2, double a3, double iner1, double iner2, double iner3)
            : base(pmat, "B", b, h, spesup, spedx, speinf, spesx, a1, a2, a3, iner1, iner2, iner3)
        {
        }
        /// <summary>
        /// All four walls get the same thickness, and Calgeo then replaces the zero areas and
        /// inertias passed to the base.
        /// </summary>
        public SezioneACassone(int pmat, double b, double h, double spess)
            : base(pmat, "B", b, h, spess, spess, spess, spess, 0, 0, 0, 0, 0, 0)
        {
            Calgeo();
        }

        public override string LabelTipo()
        {
            // Both sizes are multiplied by 10, so Base 3 and Altezza 5 give "30 x 50".
            return ((Base * 10.0).ToString() + " x " + (Altezza * 10.0).ToString());
        }

        public double SpeSup { get { return spe1; }}
        public double SpeDx { get { return spe2; }}
        public double SpeInf { get { return spe3; }}
        public double SpeSx { get { return spe4; }}

        public override void Calgeo()
        {
            double[] xxx = MyUtil.IniVett(11, 0.0);
            double[] yyy = MyUtil.IniVett(11, 0.0);
            double xg = 0.0;
            double yg = 0.0;
            // The outer rectangle (top edge on y = 0) is traced clockwise and the inner one
            // counter-clockwise, and point 10 closes back to the start, so inerzi gets one polygon
            // with the hole taken out.
            xxx[0] = 0.0;
            yyy[0] = -Altezza;
            xxx[1] = 0.0;
            yyy[1] = 0.0;
            xxx[2] = Base;
            yyy[2] = 0.0;
            xxx[3] = Base;
            yyy[3] = -Altezza;
            xxx[4] = xxx[0];
            yyy[4] = yyy[0];
            xxx[5] = spe4;
            yyy[5] = spe3 - Altezza;
            xxx[6] = Base - spe2;
            yyy[6] = spe3 - Altezza;
            xxx[7] = Base - spe2;
            yyy[7] = -spe1;
            xxx[8] = spe4;
            yyy[8] = -spe1;
            xxx[9] = xxx[5];
            yyy[9] = yyy[5];
            xxx[10] = xxx[0];
            yyy[10] = yyy[0];
            inerzi(11, xxx, yyy, ref area[0], ref xg, ref yg, ref inerzia[2], ref inerzia[1]);

            area[1] = Altezza * (spe2 + spe4);
            area[2] = Base * (spe1 + spe3);
            // Full-width flanges plus the webs between them: with Base 10, Altezza 20 and every
            // wall 1 this gives 20 + 18·2 = 56.
            area[0] = Base * (spe1 + spe3) + (Altezza - (spe1 + spe3)) * (spe2 + spe4);
            double s1 = (spe1 + spe3) / 2.0;
            double s2 = (spe2 + spe4) / 2.0;
            // Uses midline sizes. With equal walls t it reduces to 2·A²·t/(b+h); the example above
            // gives 171²·2/28 ≈ 2088.6.
            inerzia[0] = Math.Pow(((Base - s2) * (Altezza - s1)), 2.0) / ((Base - s2) + (Altezza - s1)) * (s1 + s2);
        }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[2][][];
            ContornoLocale[0][0] = new double[4][];
            ContornoLocale[0][1] = new double[4][];
            int i;
            for (i = 0; i < 4; i++)
            {
                ContornoLocale[0][0][i] = new double[2];
                ContornoLocale[0][1][i] = new double[2];
            }
            double d2 = Altezza / 2.0;
            double d1 = Base / 2.0;
            // The outer corners run clockwise from bottom-left. The inner loop runs
            // counter-clockwise from bottom-right, with each side set in by its own thickness.
            ContornoLocale[0][0][0][1] = -d2;
            ContornoLocale[0][0][0][0] = -d1;
            ContornoLocale[0][0][1][1] = d2;
            ContornoLocale[0][0][1][0] = -d1;
            ContornoLocale[0][0][2][1] = d2;
            ContornoLocale[0][0][2][0] = d1;
            ContornoLocale[0][0][3][1] = -d2;
            ContornoLocale[0][0][3][0] = d1;
            ContornoLocale[0][1][3][1] = -d2 + SpeInf;
            ContornoLocale[0][1][3][0] = -d1 + SpeSx;
            ContornoLocale[0][1][2][1] = d2 - SpeSup;
            ContornoLocale[0][1][2][0] = -d1 + SpeSx;
            ContornoLocale[0][1][1][1] = d2 - SpeSup;
            ContornoLocale[0][1][1][0] = d1 - SpeDx;
            ContornoLocale[0][1][0][1] = -d2 + SpeInf;
            ContornoLocale[0][1][0][0] = d1 - SpeDx;
            return true;
        }
    }
}
