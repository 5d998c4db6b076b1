/*
 * Builds a circular hollow section as one component with an outer and an inner 16-point polygon
 * centered on the origin. The outer radius is Altezza / 2 and the inner radius is Base / 2.
 */
using System;
using Dolmen;
using MyUtils;

namespace TALVIVIK
{
    public class SezioneProfilario_TuboTondo : SezioneProfilario
    {
        public SezioneProfilario_TuboTondo(string Codice, int pmat, double basez, double alte,
          double s1, double s2, double s3, double s4,
          double a1, double a2, double a3,
          double iner1, double iner2, double iner3)
          : base(Codice, pmat, basez, alte, s1, s2, s3, s4, a1, a2, a3, iner1, iner2, iner3)
        {}

        /// <summary>
        /// Base is the inner diameter here, so Altezza 60 with Base 50 gives a wall thickness of 5.
        /// </summary>
        public double Spess { get { return (Altezza - Base)/2.0; } }

        public double RaggioEst { get { return Altezza / 2.0; } }

        public double RaggioInt { get { return Base / 2.0; } }

        public override bool CreaContorno(out double[][][][] ContornoLocale)
        {
            numcomponenti = 1;

            ContornoLocale = new double[numcomponenti][][][];
            ContornoLocale[0] = new double[2][][];
            ContornoLocale[0][0] = new double[16][];
            ContornoLocale[0][1] = new double[16][];

            double Rest, Rint, step;

            int k = 0;
            for (; k < 16; k++)
            {
                ContornoLocale[0][0][k] = new double[2];
                ContornoLocale[0][1][k] = new double[2];
            }

            Rest = Altezza / 2.0;
            Rint = Base / 2.0;

            step = 2.0 * System.Math.Asin(1.0) / 8.0; //22.5° = 0.3926991

            k = 0;

            // The outer ring starts at angle π with decreasing angle, and the inner ring starts at
            // 0 with increasing angle, so the two turn in opposite directions. At k = 4 the outer
            // point is (0, Rest).
            for (; k < 16; k++)
            {
                ContornoLocale[0][0][k][1] = 
                  Rest*System.Math.Sin(System.Math.PI - k*step); 
                ContornoLocale[0][0][k][0] = 
                  Rest * System.Math.Cos(System.Math.PI - k * step);

                ContornoLocale[0][1][k][1] = 
                  Rint * System.Math.Sin(k * step);
                ContornoLocale[0][1][k][0] = 
                  Rint * System.Math.Cos(k * step);
            }

            MyGeomUtil.ControlloVersoContorni(ref ContornoLocale);

            return true;
        }
    }
}
