/*
 * Models a rectangular hollow (box) section whose four wall thicknesses may differ. Calgeo derives
 * the area splits, the polygon inertias and a thin-walled torsion constant from Base, Altezza and
 * spe1–spe4. CreaContorno returns the outer and inner outlines as two loops of a single component.
 * The uniform-thickness constructor puts one value in all four walls and runs Calgeo; the full
 * constructor takes areas and inertias as given.
 */
using System;
using MyUtils;
using System.Windows.Forms;

namespace TALVIVIK 
{
    public class SezioneACassone : Sezione
    {
        public SezioneACassone(int pmat, double b, double h, double spesup, double spedx, double speinf, double spesx, double a1, double a2, double a3, double iner1, double iner2, double iner3) :
             base(pmat, "B", b, h, spesup, spedx, speinf, spesx, a1, a2, a3, iner1, iner2, iner3)
        {
        }

        public SezioneACassone(int pmat, double b, double h, double spess) :
           base(pmat, "B", b, h, spess, spess, spess, spess, 0, 0, 0, 0, 0, 0) 
        {
            Calgeo();
        }

        public override string LabelTipo()
        {
            double bb = (this.Base) * 10;

            // Unlike the C and L labels, this one has no type letter: Base 10 and Altezza 20 give
            // "100 x 200".
            return bb.ToString() + " x " + (Altezza * 10).ToString();
        }

        /// <summary>All four walls of the same thickness, within toll.</summary>
        public bool SpessoriUguali()
        {
            return Math.Abs(spe1 - spe2) < toll && Math.Abs(spe1 - spe3) < toll && Math.Abs(spe1 - spe4) < toll;
        }

        public double SpeSup
        {
            get
            {
                return this.spe1;
            }
        }

        public double SpeDx
        {
            get
            {
                return this.spe2;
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

        public override void Calgeo()
        {
            double[] vx = MyUtil.IniVett(11, 0);
            double[] vy = MyUtil.IniVett(11, 0);
            double xg = 0;
            double yg = 0;

            // The outer rectangle comes first (0–4, top edge at y = 0). The hole follows (5–9),
            // inset by spe4 on the left, spe2 on the right, spe3 at the bottom and spe1 at the
            // top. Vertex 10 returns to the start, so one polygon, joined along 4–5, describes the
            // hollow shape for inerzi.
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

            // The area from inerzi is overwritten below; only the two polygon inertias it returns
            // are kept.
            inerzi(11, vx, vy, ref area[0], ref xg, ref yg, ref inerzia[2], ref inerzia[1]);

            // area[1] holds both side walls at full height and area[2] the top and bottom at full
            // width, so the corners appear in both; area[0] counts them once. With Base 10,
            // Altezza 20 and all walls 1, these give 40, 20 and 20 + 18·2 = 56.
            area[1] = Altezza * (spe2 + spe4);
            area[2] = Base * (spe1 + spe3);
            area[0] = Base * (spe1 + spe3) + (Altezza - (spe1 + spe3)) * (spe2 + spe4);

            // Torsion uses the closed thin-walled form on the wall midlines. With equal walls t,
            // spemx + spemy = 2t, and the expression becomes 2·Am²·t/(bm + hm), where Am = bm·hm.
            // For Base 10, Altezza 20 and t = 1: (9·19)² = 29241, divided by 28 gives 1044.3, and
            // times 2 gives ≈ 2088.6.
            double spemx = (spe1 + spe3) / 2;
            double spemy = (spe2 + spe4) / 2;
            inerzia[0] = Math.Pow((Base - spemy) * (Altezza - spemx), 2) / (Base - spemy + Altezza - spemx) * (spemx + spemy);

        }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {

            // Component 0 holds two loops: [0][0] is the outer rectangle and [0][1] the hole, both
            // centred on the middle of the bounding rectangle.
            this.numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[2][][];
            ContornoLocale[0][0] = new double[4][];
            ContornoLocale[0][1] = new double[4][];

            for (int i = 0; i < 4; i++)
            {
                ContornoLocale[0][0][i] = new double[2];
                ContornoLocale[0][1][i] = new double[2];
            }
            double h = Altezza / 2;
            double b = Base / 2;

            // With y up, the outer loop runs clockwise from (−b, −h). The hole loop below runs the
            // opposite way, from (b − SpeDx, −h + SpeInf) round to (−b + SpeSx, −h + SpeInf).
            ContornoLocale[0][0][0][1] = -h;
            ContornoLocale[0][0][0][0] = -b;
            ContornoLocale[0][0][1][1] = h;
            ContornoLocale[0][0][1][0] = -b;
            ContornoLocale[0][0][2][1] = h;
            ContornoLocale[0][0][2][0] = b;
            ContornoLocale[0][0][3][1] = -h;
            ContornoLocale[0][0][3][0] = b;
            ContornoLocale[0][1][3][1] = -h + SpeInf;
            ContornoLocale[0][1][3][0] = -b + SpeSx;
            ContornoLocale[0][1][2][1] = h - SpeSup;
            ContornoLocale[0][1][2][0] = -b + SpeSx;
            ContornoLocale[0][1][1][1] = h - SpeSup;
            ContornoLocale[0][1][1][0] = b - SpeDx;
            ContornoLocale[0][1][0][1] = -h + SpeInf;
            ContornoLocale[0][1][0][0] = b - SpeDx;

            return true;

        }
    }
}
