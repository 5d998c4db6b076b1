/*
 * Builds the outline of a double-T section as one closed contour of 20 points. The outline is
 * centered on the origin and symmetric about both axes, with parallel flanges and a fillet where
 * the web meets each flange. Points 0 to 19 run from the upper left fillet down the left web,
 * across the bottom flange, up the right web and across the top flange. The contour is then passed
 * to MyGeomUtil.ControlloVersoContorni.
 */
using System;
using Dolmen;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneProfilario_I : SezioneProfilario
    {
        public SezioneProfilario_I(string Codice, int pmat, double basez, double alte, 
          double s1, double s2, double s3, double s4, 
          double a1, double a2, double a3, 
          double iner1, double iner2, double iner3)
          : base(Codice, pmat, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        {}

        /// <summary>
        /// SpeAnima is the full web thickness. CreaContorno halves it into ss, the distance of each
        /// web face from the y axis.
        /// </summary>
        public double SpeAnima { get { return spe3; } }

        public double SpeAla { get { return spe2; } }

        /// <summary>
        /// Raggio returns spe1, the root fillet radius rr used below.
        /// </summary>
        public double Raggio { get { return spe1; } }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[1][][];
            ContornoLocale[0][0] = new double[20][];

            double  hh, bb, ss, tt, rr, r;

            for (int i = 0; i < 20; i++)
            {
                ContornoLocale[0][0][i] = new double[2];
            }

            hh = Altezza / 2.0;
            // Base and Altezza are full sizes, halved so the outline spans -bb to bb and -hh to
            // hh.
            bb = Base / 2.0;
            tt = spe2;
            ss = spe3 / 2.0;
            rr = spe1;

            // Each fillet is drawn as three points: its two ends and its 45° point, which lies r
            // from both the web face and the flange face. With spe1 = 10, r ≈ 2.93.
            r = spe1 * (1.0 - 1.0 / System.Math.Sqrt(2.0));

            ContornoLocale[0][0][19][1] = hh - tt;
            ContornoLocale[0][0][19][0] = -bb;

            ContornoLocale[0][0][18][1] = hh;
            ContornoLocale[0][0][18][0] = -bb;

            ContornoLocale[0][0][17][1] = hh;
            ContornoLocale[0][0][17][0] = bb;

            ContornoLocale[0][0][16][1] = hh - tt;
            ContornoLocale[0][0][16][0] = bb;

            ContornoLocale[0][0][15][1] = hh - tt;
            ContornoLocale[0][0][15][0] = ss + rr;

            ContornoLocale[0][0][14][1] = hh - tt - r;
            ContornoLocale[0][0][14][0] = ss + r;

            ContornoLocale[0][0][13][1] = hh - tt - rr;
            ContornoLocale[0][0][13][0] = ss;

            ContornoLocale[0][0][12][1] = -hh + tt + rr;
            ContornoLocale[0][0][12][0] = ss;

            ContornoLocale[0][0][11][1] = -hh + tt + r;
            ContornoLocale[0][0][11][0] = ss + r;

            ContornoLocale[0][0][10][1] = -hh + tt;
            ContornoLocale[0][0][10][0] = ss + rr;

            ContornoLocale[0][0][9][1] = -hh + tt;
            ContornoLocale[0][0][9][0] = bb;

            ContornoLocale[0][0][8][1] = -hh;
            ContornoLocale[0][0][8][0] = bb;

            ContornoLocale[0][0][7][1] = -hh;
            ContornoLocale[0][0][7][0] = -bb;

            ContornoLocale[0][0][6][1] = -hh + tt;
            ContornoLocale[0][0][6][0] = -bb;

            ContornoLocale[0][0][5][1] = -hh + tt;
            ContornoLocale[0][0][5][0] = -ss - rr;

            ContornoLocale[0][0][4][1] = -hh + tt + r;
            ContornoLocale[0][0][4][0] = -ss - r;

            ContornoLocale[0][0][3][1] = -hh + tt + rr;
            ContornoLocale[0][0][3][0] = -ss;

            ContornoLocale[0][0][2][1] = hh - tt - rr;
            ContornoLocale[0][0][2][0] = -ss;

            ContornoLocale[0][0][1][1] = hh - tt - r;
            ContornoLocale[0][0][1][0] = -ss - r;

            ContornoLocale[0][0][0][1] = hh - tt;
            ContornoLocale[0][0][0][0] = -ss - rr;

            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);

            return true;
        }
    }

}
