/*
 * Builds the outline of a channel section as one closed contour of 14 points, with tapered
 * flanges, a rounded root fillet and rounded toes. The upper half is computed first and mirrored
 * about the x axis to get the lower half. Every x is then negated, and the result goes to
 * MyGeomUtil.ControlloVersoContorni.
 */
using System;
using Dolmen;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneProfilario_C : SezioneProfilario
    {
        public SezioneProfilario_C(string Codice, int pmat, double basez, double alte,
          double s1, double s2, double s3, double s4,
          double a1, double a2, double a3,
          double iner1, double iner2, double iner3)
          : base(Codice, pmat, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        { }

        /// <summary>
        /// SpeAnima, SpeAla and RaggioConcavo return the fields CreaContorno uses as web thickness,
        /// flange thickness and root radius. RaggioAli is half that radius, the same value as the
        /// toe radius ss.
        /// </summary>
        public double SpeAnima { get { return spe3; } }

        public double SpeAla { get { return spe1; } }

        public double RaggioConcavo { get { return spe4; } }

        public double RaggioAli { get { return spe4/2.0; } }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[1][][];
            ContornoLocale[0][0] = new double[14][];

            double  hh , bb, cc, ss, ff, rv, hh1, bb1, bb2, d, h, g;

            int k = 0;
            for (; k < 14; k++)
            {
                ContornoLocale[0][0][k] = new double[2];
            }

            hh = Altezza / 2.0;
            bb = Base;
            hh1 = spe1;
            bb1 = spe2;
            bb2 = spe3;
            cc = spe4;
            ss = cc / 2.0;
            // ff and rv are the offsets of the 45° point on arcs of radius ss and cc. For cc = 10,
            // rv ≈ 2.93 and ff ≈ 1.46; these give points 11 and 8 and their mirrors.
            ff = ss * (1.0 - 1.0 / System.Math.Sqrt(2.0));
            rv = cc * (1.0 - 1.0 / System.Math.Sqrt(2.0));

            d = hh - hh1;
            // The inner flange face slopes 8%, pivoting at half the base from the web back, so
            // spe1 is the flange thickness there. With Base 100, ss 5, cc 10 and web 6, the face
            // is 3.6 above d at the toe and 2.72 below d at the web.
            h = d + 0.08*(bb/2.0 - ss);
            g = d - 0.08 * (bb/2.0 - cc - bb2);

            ContornoLocale[0][0][13][1] = hh;
            ContornoLocale[0][0][13][0] = -bb1;

            ContornoLocale[0][0][12][1] = hh; 
            ContornoLocale[0][0][12][0] = bb - bb1;

            ContornoLocale[0][0][11][1] = h + ff; 
            ContornoLocale[0][0][11][0] = bb - bb1 - ff;

            ContornoLocale[0][0][10][1] = h;
            ContornoLocale[0][0][10][0] = bb - bb1 - ss;

            ContornoLocale[0][0][9][1] = g;
            ContornoLocale[0][0][9][0] = -bb1 + bb2 + cc;

            ContornoLocale[0][0][8][1] = g - rv; 
            ContornoLocale[0][0][8][0] = -bb1 + bb2 + rv;

            ContornoLocale[0][0][7][1] = g - cc;
            ContornoLocale[0][0][7][0] = -bb1 + bb2;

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

            // Negating x puts the web back at x = spe2, with the flanges opening toward negative
            // x.
            k = 0;
            for (; k < 14; k++)
            {
                ContornoLocale[0][0][k][0] = -ContornoLocale[0][0][k][0];
            }

            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);

            return true;
        }
    }
}
