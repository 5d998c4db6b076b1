/*
 * Builds a square hollow section as one component with two contours centered on the origin, both
 * with sharp corners. The outer square has half-side Base / 2 and the inner square has half-side
 * Base / 2 − spe1. Both are then passed to MyGeomUtil.ControlloVersoContorni.
 */
using Dolmen;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneProfilario_TuboQuadro : SezioneProfilario
    {
        public SezioneProfilario_TuboQuadro(string Codice, int pmat, double basez, double alte,
          double s1, double s2, double s3, double s4,
          double a1, double a2, double a3,
          double iner1, double iner2, double iner3)
          : base(Codice, pmat, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        { }

        /// <summary>
        /// Returns spe1, the wall thickness subtracted from the half-width below.
        /// </summary>
        public double Spess { get { return spe1; } }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            // Altezza is never read here, so only Base and spe1 shape the outline.
            ContornoLocale[0] = new double[2][][];
            ContornoLocale[0][0] = new double[4][];
            ContornoLocale[0][1] = new double[4][];

            double  bb, bb1;

            for (int i = 0; i < 4; i++)
            {
                ContornoLocale[0][0][i] = new double[2];
                ContornoLocale[0][1][i] = new double[2];
            }

            bb = Base / 2.0;
            // bb is a half-width, so one thickness is subtracted: Base 100 with spe1 5 gives
            // an inner half-width of 45, i.e. an inner side of 90.
            bb1 = bb - spe1;

            // Both squares list their corners in the same order: top-left, top-right,
            // bottom-right, bottom-left.
            ContornoLocale[0][0][0][1] = bb;
            ContornoLocale[0][0][0][0] = -bb;

            ContornoLocale[0][0][1][1] = bb;
            ContornoLocale[0][0][1][0] = bb;

            ContornoLocale[0][0][2][1] = -bb;
            ContornoLocale[0][0][2][0] = bb;

            ContornoLocale[0][0][3][1] = -bb;
            ContornoLocale[0][0][3][0] = -bb;

            ContornoLocale[0][1][0][1] = bb1;
            ContornoLocale[0][1][0][0] = -bb1;

            ContornoLocale[0][1][1][1] = bb1;
            ContornoLocale[0][1][1][0] = bb1;

            ContornoLocale[0][1][2][1] = -bb1;
            ContornoLocale[0][1][2][0] = bb1;

            ContornoLocale[0][1][3][1] = -bb1;
            ContornoLocale[0][1][3][0] = -bb1;

            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);

            return true;
        }
    }
}
