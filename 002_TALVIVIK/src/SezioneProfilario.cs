/*
 * Builds the outline of a section whose shape is chosen from its type code. LabelTipo drops the
 * first two characters of the trimmed code, and CreaContorno tests the prefix of what remains to
 * build a double-flange, channel, angle, round or square outline from the dimensions held by the
 * base class. Outlines go into a jagged array indexed as component, loop, point and coordinate,
 * with coordinate 0 as x and 1 as y. Every accepted shape has one component, and the round and
 * square shapes also have a second loop. A built outline is passed to
 * MyGeomUtil.ControlloVersoContorni before true is returned, while an unknown prefix returns false
 * with a null outline.
 */
using System;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneProfilario : Sezione
    {
        /// <summary>
        /// Takes the code first but hands pmat to the base constructor ahead of it; every other
        /// value is forwarded in the same order, with no checks here.
        /// </summary>
        public SezioneProfilario(string Codice, int pmat, double basez, double alte, double s1, double s2, double s3, double s4, double a1, double a2, double a3, double iner1, double iner2, double iner3) : base(pmat, Codice, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        {
        }

        public override string LabelTipo() //restituisco il codice in forma abbreviata
        {
            string res;
            // Substring(2) throws ArgumentOutOfRangeException when the trimmed code is shorter
            // than two characters; for example, " PFIPE100 " gives "IPE100".
            res = CodiceTipo.Trim().Substring(2); //tolgo PF e restituisco il nome
            return res;
        }


        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            int i;
            double H, B, r, t;
            double tw, tf, d;
            double dan;
            double inc1;
            double eta1, eta2;
            double temp;
            double altat;
            double altainf;
            double altamediana;

            // The order of the tests matters: UB and UC are caught here and get the double-flange
            // outline, before the broader U test below could treat them as channels. Each test
            // calls LabelTipo again and trims the code anew.
            if ((LabelTipo().StartsWith("I")) || (LabelTipo().StartsWith("D")) || (LabelTipo().StartsWith("M")) || (LabelTipo().StartsWith("W")) || (LabelTipo().StartsWith("H")) || (LabelTipo().StartsWith("UB")) || (LabelTipo().StartsWith("UC")))
            {
                numcomponenti = 1;
                ContornoLocale = new double[numcomponenti][][][];
                ContornoLocale[0] = new double[1][][];
                ContornoLocale[0][0] = new double[20][];
                for (i = 0; i < 20; i++)
                {
                    ContornoLocale[0][0][i] = new double[2];
                }
                // Half sizes centre the shape on the origin, and it is symmetric in both x and y.
                H = Altezza / 2.0;
                B = Base / 2.0;

                tf = spe2;
                tw = spe3;
                t = spe1;
                // Gives the offset of the middle point of the three points that join each flange
                // underside to the web face.
                dan = t * 1.0 / (Math.Sqrt(2.0));
                // Points are written from 19 down, but read by index they run counterclockwise:
                // 0–2 go down the left web from the top flange, 3–5 meet the bottom flange, 6–9
                // trace the bottom flange, 10–15 climb the right web and 16–19 trace the top
                // flange. For example, Altezza 200, Base 100 and spe2 8.5 put point 19 at (-50,
                // 91.5).
                ContornoLocale[0][0][19][1] = H - tf;
                ContornoLocale[0][0][19][0] = -B;

                ContornoLocale[0][0][18][1] = H;
                ContornoLocale[0][0][18][0] = -B;

                ContornoLocale[0][0][17][1] = H;
                ContornoLocale[0][0][17][0] = +B;

                ContornoLocale[0][0][16][1] = H - tf;
                ContornoLocale[0][0][16][0] = +B;

                ContornoLocale[0][0][15][1] = H - tf;
                ContornoLocale[0][0][15][0] = tw / 2.0 + t;

                ContornoLocale[0][0][14][1] = H - tf - dan;
                ContornoLocale[0][0][14][0] = tw / 2.0 + dan;

                ContornoLocale[0][0][13][1] = H - tf - t;
                ContornoLocale[0][0][13][0] = tw / 2.0;

                // The lower right joint mirrors points 13 to 15 in y.
                ContornoLocale[0][0][12][1] = -(H - tf - t);
                ContornoLocale[0][0][12][0] = (tw / 2.0);
                ContornoLocale[0][0][11][1] = -(H - tf - dan);
                ContornoLocale[0][0][11][0] = tw / 2.0 + dan;
                ContornoLocale[0][0][10][1] = -(H - tf);
                ContornoLocale[0][0][10][0] = tw / 2.0 + t;

                ContornoLocale[0][0][9][1] = -(H - tf);
                ContornoLocale[0][0][9][0] = (B);
                ContornoLocale[0][0][8][1] = -(H);
                ContornoLocale[0][0][8][0] = (B);
                ContornoLocale[0][0][7][1] = -(H);
                ContornoLocale[0][0][7][0] = -(B);
                ContornoLocale[0][0][6][1] = -(H - tf);
                ContornoLocale[0][0][6][0] = -(B);
                ContornoLocale[0][0][5][1] = -(H - tf);
                ContornoLocale[0][0][5][0] = -(tw / 2.0 + t);
                ContornoLocale[0][0][4][1] = -(H - tf - dan);
                ContornoLocale[0][0][4][0] = -(tw / 2.0 + dan);
                ContornoLocale[0][0][3][1] = -(H - tf - t);
                ContornoLocale[0][0][3][0] = -(tw / 2.0);
                ContornoLocale[0][0][2][1] = (H - tf - t);
                ContornoLocale[0][0][2][0] = -(tw / 2.0);
                ContornoLocale[0][0][1][1] = (H - tf - dan);
                ContornoLocale[0][0][1][0] = -(tw / 2.0 + dan);
                ContornoLocale[0][0][0][1] = (H - tf);
                ContornoLocale[0][0][0][0] = -(tw / 2.0 + t);
            }
            else if ((LabelTipo().StartsWith("U")))
            {
                numcomponenti = 1;
                ContornoLocale = new double[numcomponenti][][][];
                ContornoLocale[0] = new double[1][][];
                ContornoLocale[0][0] = new double[14][];
                for (i = 0; i < 14; i++)
                {
                    ContornoLocale[0][0][i] = new double[2];
                }
                H = Altezza / 2.0;
                // Base is not halved here, so before the final flip x runs from -tf at the web
                // back to B - tf at the flange tips.
                B = Base;
                t = spe1;
                tf = spe2;
                tw = spe3;
                d = spe4;
                // Worked example: Altezza 100, Base 50, spe1 8.5, spe3 5 and spe4 4 give altainf
                // 41.5, altat 41.5 + 0.08·23 = 43.34 and altamediana 41.5 - 0.08·16 = 40.22.
                temp = d / 2.0;
                dan = d * 1.0 / (Math.Sqrt(2.0));
                altainf = H - t;
                altat = altainf + 0.08 * (B / 2.0 - temp);
                altamediana = altainf - 0.08 * (B / 2.0 - d - tw);

                // Only the upper half, points 13 down to 7, is computed directly.
                ContornoLocale[0][0][13][1] = H;
                ContornoLocale[0][0][13][0] = -(tf);

                ContornoLocale[0][0][12][1] = H;
                ContornoLocale[0][0][12][0] = B - tf;

                ContornoLocale[0][0][11][1] = altat + dan;
                ContornoLocale[0][0][11][0] = B - tf - dan;
                ContornoLocale[0][0][10][1] = altat;
                ContornoLocale[0][0][10][0] = B - tf - temp;

                ContornoLocale[0][0][9][1] = altamediana;
                ContornoLocale[0][0][9][0] = -tf + tw + d;
                ContornoLocale[0][0][8][1] = altamediana - dan;
                ContornoLocale[0][0][8][0] = -tf + tw + dan;
                ContornoLocale[0][0][7][1] = altamediana - d;
                ContornoLocale[0][0][7][0] = -tf + tw;

                // Each point k from 0 to 6 copies point 13 - k with y negated, so the lower half
                // is the mirror of the upper half and the loop closes in order.
                ContornoLocale[0][0][6][1] = -ContornoLocale[0][0][7][1];
                ContornoLocale[0][0][6][0] = ContornoLocale[0][0][7][0];
                ContornoLocale[0][0][5][1] = -ContornoLocale[0][0][8][1];
                ContornoLocale[0][0][5][0] = ContornoLocale[0][0][8][0];
                ContornoLocale[0][0][4][1] = -ContornoLocale[0][0][9][1];
                ContornoLocale[0][0][4][0] = ContornoLocale[0][0][9][0];
                ContornoLocale[0][0][3][1] = -ContornoLocale[0][0][10][1];
                ContornoLocale[0][0][3][0] = ContornoLocale[0][0][10][0];
                ContornoLocale[0][0][2][1] = -ContornoLocale[0][0][11][1];
                ContornoLocale[0][0][2][0] = ContornoLocale[0][0][11][0];
                ContornoLocale[0][0][1][1] = -ContornoLocale[0][0][12][1];
                ContornoLocale[0][0][1][0] = ContornoLocale[0][0][12][0];
                ContornoLocale[0][0][0][1] = -ContornoLocale[0][0][13][1];
                ContornoLocale[0][0][0][0] = ContornoLocale[0][0][13][0];
                // Negating x turns the channel around, so the web lies near x = +tf and the flange
                // tips reach x = -(B - tf); this also reverses the winding of the loop.
                for (i = 0; i < 14; i++) ContornoLocale[0][0][i][0] = -ContornoLocale[0][0][i][0];
            }
            else if ((LabelTipo().StartsWith("L")))
            {
                numcomponenti = 1;
                ContornoLocale = new double[numcomponenti][][][];
                ContornoLocale[0] = new double[1][][];
                ContornoLocale[0][0] = new double[10][];

                for (i = 0; i < 10; i++)
                {
                    ContornoLocale[0][0][i] = new double[2];
                }
                // Both offsets need a value before the shift loops below, which read them
                // whichever sub-branch ran.
                eta1 = eta2 = 0.0;

                // Equal legs: both legs have length H. Point 0 is the heel at (0,0), 1–3 run along
                // the leg on the x axis to its tip, 4–6 cut the inner corner and 7–9 return along
                // the leg on the y axis. B is not used.
                if ((LabelTipo().StartsWith("LU")))
                {
                    H = Altezza / 2.0;
                    B = Base / 2.0;
                    t = spe1;
                    eta1 = eta2 = spe2;
                    tw = spe3;
                    r = spe4;
                    dan = tw * 1.0 / (Math.Sqrt(2.0));

                    ContornoLocale[0][0][9][1] = H;
                    ContornoLocale[0][0][9][0] = 0.0;
                    ContornoLocale[0][0][8][1] = H;
                    ContornoLocale[0][0][8][0] = t - r;
                    ContornoLocale[0][0][7][1] = H - r;
                    ContornoLocale[0][0][7][0] = t;
                    // Points 6 and 4 lie tw from the inner corner (t, t) along each leg, and point
                    // 5 lies dan out along the diagonal.
                    ContornoLocale[0][0][6][1] = t + tw;
                    ContornoLocale[0][0][6][0] = t;
                    ContornoLocale[0][0][5][1] = t + dan;
                    ContornoLocale[0][0][5][0] = t + dan;
                    ContornoLocale[0][0][4][1] = t;
                    ContornoLocale[0][0][4][0] = t + tw;
                    ContornoLocale[0][0][3][1] = t;
                    ContornoLocale[0][0][3][0] = H - r;
                    ContornoLocale[0][0][2][1] = t - r;
                    ContornoLocale[0][0][2][0] = H;
                    ContornoLocale[0][0][1][1] = 0.0;
                    ContornoLocale[0][0][1][0] = H;
                    ContornoLocale[0][0][0][1] = 0.0;
                    ContornoLocale[0][0][0][0] = 0.0;
                }
                // Unequal legs: the y leg has length H and the x leg has length B. r is half of
                // tw, and eta1 and eta2 are taken separately.
                if ((LabelTipo().StartsWith("LD")))
                {
                    H = Altezza / 2.0;
                    B = Base / 2.0;
                    t = spe1;
                    eta1 = spe2;
                    eta2 = spe3;
                    tw = spe4;
                    r = tw / 2.0;
                    dan = r * 1.0 / (Math.Sqrt(2.0));

                    ContornoLocale[0][0][9][1] = H;
                    ContornoLocale[0][0][9][0] = 0.0;
                    ContornoLocale[0][0][8][1] = H;
                    ContornoLocale[0][0][8][0] = t - r;
                    ContornoLocale[0][0][7][1] = H - r;
                    ContornoLocale[0][0][7][0] = t;
                    ContornoLocale[0][0][6][1] = t + tw;
                    ContornoLocale[0][0][6][0] = t;
                    ContornoLocale[0][0][5][1] = t + dan;
                    ContornoLocale[0][0][5][0] = t + dan;
                    ContornoLocale[0][0][4][1] = t;
                    ContornoLocale[0][0][4][0] = t + tw;
                    ContornoLocale[0][0][3][1] = t;
                    ContornoLocale[0][0][3][0] = B - r;
                    ContornoLocale[0][0][2][1] = t - r;
                    ContornoLocale[0][0][2][0] = B;
                    ContornoLocale[0][0][1][1] = 0.0;
                    ContornoLocale[0][0][1][0] = B;
                    ContornoLocale[0][0][0][1] = 0.0;
                    ContornoLocale[0][0][0][0] = 0.0;

                }
                // Shifts by (eta1, eta2) and then negates x. With LU, Altezza 100 and spe2 14,
                // point 1 (50, 0) becomes (36, -14) and then (-36, -14), and the heel ends at (14,
                // -14).
                for (i = 0; i < 10; i++) { ContornoLocale[0][0][i][1] = ContornoLocale[0][0][i][1] - eta2; }
                for (i = 0; i < 10; i++) { ContornoLocale[0][0][i][0] = ContornoLocale[0][0][i][0] - eta1; }
                for (i = 0; i < 10; i++) { ContornoLocale[0][0][i][0] = -ContornoLocale[0][0][i][0]; }
            }
            else if ((LabelTipo().StartsWith("T")))
            {
                // TU is tested before the general T case, so every other code starting with T
                // becomes the square tube.
                if ((LabelTipo().StartsWith("TU")))
                {
                    numcomponenti = 1;
                    ContornoLocale = new double[numcomponenti][][][];
                    ContornoLocale[0] = new double[2][][];
                    ContornoLocale[0][0] = new double[16][];
                    ContornoLocale[0][1] = new double[16][];
                    for (i = 0; i < 16; i++)
                    {
                        ContornoLocale[0][0][i] = new double[2];
                        ContornoLocale[0][1][i] = new double[2];
                    }

                    H = Altezza / 2.0;
                    B = Base / 2.0;
                    d = Math.PI / 8.0;
                    // Sixteen points are spaced π/8 apart. Loop 0 has radius H and starts at (-H,
                    // 0) with falling angles, so it runs clockwise; loop 1 has radius B, starts at
                    // (B, 0) and runs counterclockwise. At i = 4, loop 0 is at (0, H) and loop 1
                    // is at (0, B).
                    for (i = 0; i < 16; i++)
                    {
                        ContornoLocale[0][0][i][1] = H * Math.Sin((Math.PI) - (i) * d);
                        ContornoLocale[0][0][i][0] = H * Math.Cos((Math.PI) - (i) * d);
                        ContornoLocale[0][1][i][1] = B * Math.Sin(i * d);
                        ContornoLocale[0][1][i][0] = B * Math.Cos(i * d);
                    }
                }
                else
                {
                    numcomponenti = 1;
                    ContornoLocale = new double[numcomponenti][][][];
                    ContornoLocale[0] = new double[2][][];
                    ContornoLocale[0][0] = new double[4][];
                    ContornoLocale[0][1] = new double[4][];
                    for (i = 0; i < 4; i++)
                    {
                        ContornoLocale[0][0][i] = new double[2];
                        ContornoLocale[0][1][i] = new double[2];
                    }
                    // Both square loops list their corners from top-left, then top-right,
                    // bottom-right and bottom-left, so both run clockwise.
                    B = Base / 2.0;
                    // Half-side of the inner square. For example, Base = 100 and spe1 = 5 give B =
                    // 50 and inc1 = 45.
                    inc1 = B - spe1;

                    ContornoLocale[0][0][0][1] = B;
                    ContornoLocale[0][0][0][0] = -B;
                    ContornoLocale[0][0][1][1] = B;
                    ContornoLocale[0][0][1][0] = B;
                    ContornoLocale[0][0][2][1] = -B;
                    ContornoLocale[0][0][2][0] = B;
                    ContornoLocale[0][0][3][1] = -B;
                    ContornoLocale[0][0][3][0] = -B;

                    ContornoLocale[0][1][0][1] = inc1;
                    ContornoLocale[0][1][0][0] = -inc1;
                    ContornoLocale[0][1][1][1] = inc1;
                    ContornoLocale[0][1][1][0] = inc1;
                    ContornoLocale[0][1][2][1] = -inc1;
                    ContornoLocale[0][1][2][0] = inc1;
                    ContornoLocale[0][1][3][1] = -inc1;
                    ContornoLocale[0][1][3][0] = -inc1;
                }
            }
            else
            {
                // Unrecognised prefixes leave before ControlloVersoContorni, so callers must check
                // the result before using ContornoLocale or numcomponenti.
                ContornoLocale = null;
                numcomponenti = 0;
                return false;
            }
            // The array is passed by ref, so this call may replace the outline it is given; it
            // runs for every accepted shape, only after all points are set.
            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);
            return true;

        }
    }
}
