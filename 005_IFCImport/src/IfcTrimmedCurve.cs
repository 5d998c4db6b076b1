/*
 * Builds an IfcTrimmedCurve from a trimmed-curve line. The curve refers to its base curve by OID
 * and is trimmed either by two parameter values or by two point OIDs. DecodeLine picks the form by
 * searching the raw line. Text containing PARAMETER is cut apart by hand with string helpers,
 * while text containing CARTESIAN goes through IFCin.DecodeIfcCampi. IsParameter records whether
 * t1/t2 or estreOID holds the trim.
 */
using System;
using System.IO;
using MyUtils;
using System.Collections;
using System.Globalization;

namespace IFCImport
{
    internal class IfcTrimmedCurve : IfcInEntity
    {
        public int curvOID; //indice della curva trimmed.
        public double t1, t2; //parametri trimmed adimensionali t1<t2 t.c. il trimmed ï¿½ contenuto in [0, 1]
        public int[] estreOID; //oid dei due estremi
        public bool counterclockwise;
        public bool IsParameter; //quando true, t1 e t2 indicano parametri trimmed

        public IfcTrimmedCurve(int myOID, int cOID, double par1, double par2, bool verso)
            : base (myOID) {
            IsParameter = true;
            curvOID = cOID; t1 = par1; t2 = par2; 
            counterclockwise = verso; estreOID = null;
        }

        public IfcTrimmedCurve(int myOID, int cOID, int pnt1OID, int pnt2OID, bool verso)
            : base(myOID) {
            IsParameter = false;
            curvOID = cOID; t1 = t2 = -1; //inizializzati solo per debugging
            counterclockwise = verso;
            estreOID = new int[2]; estreOID[0] = pnt1OID; estreOID[1] = pnt2OID;
        }

        public static IfcTrimmedCurve DecodeLine (StreamReader sr, string inpline)
        {
            IfcTrimmedCurve myR = null;
            
            bool cclock = false;
            // The sense is taken from .T. or .t. appearing anywhere in the line; otherwise it
            // stays false.
            if (inpline.Contains (".t.") || inpline.Contains (".T.")) {
                cclock = true;
            }

            if (inpline.Contains("PARAMETER")) {
                int myOID = IFCin.LineOID(inpline);
                // The base curve OID is parsed from the text that follows IFCTRIMMEDCURVE(#, cut
                // at ',('.
                string dalladx = MyStringUtil.ShiftAfter("IFCTRIMMEDCURVE(#", inpline);
                string iris = MyStringUtil.CloseLeft(",(", dalladx);
                int rifOID = int.Parse(iris);
                if (inpline.Contains("IFCPARAMETERVALUE"))
                    dalladx = MyStringUtil.ShiftAfter("IFCPARAMETERVALUE(", inpline);
                else return null;
                iris = MyStringUtil.CloseLeft(")),", dalladx);
                double ta = double.Parse(iris, CultureInfo.InvariantCulture);
                // The second value is searched only in the text after the first
                // IFCPARAMETERVALUE(, so a line holding just one value yields null.
                if (!dalladx.Contains("IFCPARAMETERVALUE")) return null;
                string dalladx2 = MyStringUtil.ShiftAfter("IFCPARAMETERVALUE(", dalladx);
                iris = MyStringUtil.CloseLeft(")),", dalladx2);
                double tb = double.Parse(iris, CultureInfo.InvariantCulture);
                myR = new IfcTrimmedCurve (myOID, rifOID, ta, tb, cclock);
            }
            else if (inpline.Contains("CARTESIAN")) {
                // Expected fields are the curve OID, two point lists and two enumerations; only
                // the first OID of each point list is kept.
                campo[] camchiave = { campo.OID, campo.vettOID, campo.vettOID, campo.pntenum, campo.pntenum };
                ArrayList risultati = new ArrayList();
                int indfinale = 0;
                if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati)) {
                    ArrayList pnt1add = (ArrayList)risultati[1]; ArrayList pnt2add = (ArrayList)risultati[2];
                    return new IfcTrimmedCurve(indfinale, (int) risultati[0], (int) pnt1add[0], 
                        (int) pnt2add[0], cclock);
                }
            }
            // Still null when neither PARAMETER nor CARTESIAN appears, or when the cartesian
            // decode fails.
            return myR;
        }
    }
}
