/*
 * Builds outlines of equal-leg and unequal-leg angle sections, each as one closed contour of 10
 * points. Both methods draw the angle with its outer corner at the origin and its legs along the
 * positive axes, with a three-point root fillet and a straight cut at each toe. They then shift
 * every point by offsets taken from the spe fields, negate x, and pass the result to
 * MyGeomUtil.ControlloVersoContorni.
 */
using System;
using Dolmen;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneProfilario_LUgua : SezioneProfilario
    {
        public SezioneProfilario_LUgua(string Codice, int pmat, double basez, double alte,
          double s1, double s2, double s3, double s4,
          double a1, double a2, double a3,
          double iner1, double iner2, double iner3)
          : base(Codice, pmat, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        {}

        /// <summary>
        /// Spess, Raggio and RaggioSpigoli return the fields CreaContorno uses as leg thickness,
        /// root radius and toe cut length.
        /// </summary>
        public double Spess { get { return spe1; } }

        public double Raggio { get { return spe3; } }

        public double RaggioSpigoli { get { return spe4; } }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[1][][];
            ContornoLocale[0][0] = new double[10][];

            double  hh, tt, ss, rr, r;

            int k = 0;
            for (; k < 10; k++)
            {
                ContornoLocale[0][0][k] = new double[2];
            }

            double tt0 = 0.0, bb0 = 0.0;

            // Both legs have length Altezza / 2 and thickness spe1. Both shifts are spe2, so the
            // outline stays symmetric about the diagonal.
            hh = Altezza / 2.0;
            tt = spe1;
            tt0 = bb0 = spe2;
            ss = spe3;
            rr = spe4;
            r = spe3 * (1.0 - 1.0 / System.Math.Sqrt(2.0));

            ContornoLocale[0][0][9][1] = hh;
            ContornoLocale[0][0][9][0] = 0.0;

            ContornoLocale[0][0][8][1] = hh;
            ContornoLocale[0][0][8][0] = tt - rr;

            // The toe corner between the leg end and its inner face is replaced by one straight
            // segment from point 8 to point 7, each rr from that corner.
            ContornoLocale[0][0][7][1] = hh - rr;
            ContornoLocale[0][0][7][0] = tt;

            ContornoLocale[0][0][6][1] = tt + ss;
            ContornoLocale[0][0][6][0] = tt;

            // Point 5 is the 45° point of the root fillet of radius spe3, lying r from both inner
            // faces; spe3 = 10 gives r ≈ 2.93.
            ContornoLocale[0][0][5][1] = tt + r;
            ContornoLocale[0][0][5][0] = tt + r;

            ContornoLocale[0][0][4][1] = tt;
            ContornoLocale[0][0][4][0] = tt + ss;

            ContornoLocale[0][0][3][1] = tt;
            ContornoLocale[0][0][3][0] = hh - rr;

            ContornoLocale[0][0][2][1] = tt - rr;
            ContornoLocale[0][0][2][0] = hh;

            ContornoLocale[0][0][1][1] = 0.0;
            ContornoLocale[0][0][1][0] = hh;

            ContornoLocale[0][0][0][1] = 0.0;
            ContornoLocale[0][0][0][0] = 0.0;

            k = 0;
            for (; k < 10; k++)
            {
                // The shift moves the outer corner from the origin to (-spe2, -spe2). With spe2 =
                // 28 it lands at (-28, -28), then at (28, -28) after the x negation below.
                ContornoLocale[0][0][k][1] -= tt0; 
                ContornoLocale[0][0][k][0] -= bb0;
            }

            k = 0;
            for (; k < 10; k++)
            {
                ContornoLocale[0][0][k][0] = -ContornoLocale[0][0][k][0];
            }

            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);

            return true;
        }
    }

    /// <summary>
    /// Drawn the same way as the equal-leg class, except the vertical leg has length Altezza / 2
    /// and the horizontal leg Base / 2. Here x and y are shifted by different fields.
    /// </summary>
    public class SezioneProfilario_LDisugua : SezioneProfilario
    {
        public SezioneProfilario_LDisugua(string Codice, int pmat, double basez, double alte,
          double s1, double s2, double s3, double s4,
          double a1, double a2, double a3,
          double iner1, double iner2, double iner3)
          : base(Codice, pmat, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        { }

        public double Spess { get { return spe1; } }

        public double Raggio { get { return spe4; } }

        /// <summary>
        /// Half of spe4, the same value as ss1, the toe cut length CreaContorno derives from the
        /// root radius.
        /// </summary>
        public double RaggioSpigoli { get { return 0.5*spe4; } }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[1][][];
            ContornoLocale[0][0] = new double[10][];

            double  hh, bb, tt, ss1, rr, r;

            int k = 0;
            for (; k < 10; k++)
            {
                ContornoLocale[0][0][k] = new double[2];
            }

            double tt0 = 0.0, bb0 = 0.0;

            hh = Altezza / 2.0;
            bb = Base / 2.0;
            tt = spe1;
            bb0 = spe2;
            // The x shift is spe2 and the y shift is spe3. The origin therefore ends up spe2 from
            // the vertical leg's outer face and spe3 from the horizontal leg's outer face.
            tt0 = spe3;
            rr = spe4;
            ss1 = rr / 2.0;
            r = spe4 * (1.0 - 1.0 / System.Math.Sqrt(2.0));

            ContornoLocale[0][0][9][1] = hh;
            ContornoLocale[0][0][9][0] = 0.0;

            ContornoLocale[0][0][8][1] = hh;
            ContornoLocale[0][0][8][0] = tt - ss1;

            ContornoLocale[0][0][7][1] = hh - ss1;
            ContornoLocale[0][0][7][0] = tt;

            ContornoLocale[0][0][6][1] = tt + rr;
            ContornoLocale[0][0][6][0] = tt;

            ContornoLocale[0][0][5][1] = tt + r;
            ContornoLocale[0][0][5][0] = tt + r;

            ContornoLocale[0][0][4][1] = tt;
            ContornoLocale[0][0][4][0] = tt + rr;

            ContornoLocale[0][0][3][1] = tt;
            ContornoLocale[0][0][3][0] = bb - ss1;

            ContornoLocale[0][0][2][1] = tt - ss1;
            ContornoLocale[0][0][2][0] = bb;

            ContornoLocale[0][0][1][1] = 0.0;
            ContornoLocale[0][0][1][0] = bb;

            ContornoLocale[0][0][0][1] = 0.0;
            ContornoLocale[0][0][0][0] = 0.0;

            k = 0;
            for (; k < 10; k++)
            {
                ContornoLocale[0][0][k][1] -= tt0;
                ContornoLocale[0][0][k][0] -= bb0;
            }

            k = 0;
            for (; k < 10; k++)
            {
                ContornoLocale[0][0][k][0] = -ContornoLocale[0][0][k][0];
            }

            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);

            return true;
        }
    }
}
