/*
 * Curve entities decoded from IFC text lines: IfcCircle stores a referenced entity OID and a
 * radius, both filled by DecodeLine from the fields that IFCin.DecodeIfcCampi extracts.
 */
using System.IO;
using MyUtils;

namespace IFCImport
{
    /// <summary>
    /// The Base Curve contains a set of spatial curves in 3d, for example as defined by IfcCurve.
    /// </summary>
    public class IfcBaseCurve:IfcInEntity
    {
        public IfcBaseCurve(int myOID) : base (myOID) {}
    }

    internal class IfcCircle : IfcBaseCurve
    {
        private int rifOID;
        private double raggio;

        public IfcCircle(int myOID, int rOID, double r)
            : base (myOID) {
            rifOID = rOID; raggio = r;
        }

        public double Raggio {
            get { return raggio; }
        }

        public int RifOID {
            get { return rifOID; }
        }

        public static IfcCircle DecodeLine (StreamReader sr, string inpline)
        {
            campo[] camchiave = { campo.OID, campo.valore };
            System.Collections.ArrayList risultati = new System.Collections.ArrayList();
            int indfinale = 0;
            // camchiave asks for an OID and then a value, and risultati returns them in that
            // order. indfinale becomes this entity's own OID. When decoding fails, the method
            // returns null.
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati)) {
                IfcCircle mycirc = new IfcCircle(indfinale, (int) risultati[0], (double) risultati[1]);
                return mycirc;
            }
            return null;
        }
    }
}
