/*
 * Turns one decoded input line into a circle entity that holds its own OID, a referenced OID and a
 * radius. IfcBaseCurve only passes the OID on to IfcInEntity.
 */
using System.IO;
using System.Collections;

namespace IFCImport
{
    public class IfcBaseCurve : IfcInEntity
    {
        public IfcBaseCurve(int myOID)
            : base(myOID)
        {
        }
    }


    internal class IfcCircle : IfcBaseCurve
    {
        private int rifOID;
        private double raggio;

        public IfcCircle(int myOID, int rOID, double r)
            : base(myOID)
        {
            rifOID
                = rOID;
            raggio
                = r;
        }
        public double Raggio
        {
            get { return raggio; }
        }
        public int RifOID
        {
            get { return rifOID; }
        }
        /// <summary>
        /// Each descriptor in cs yields one entry of campiout in the same order, so index 0 is cast
        /// to int and index 1 to double. When DecodeIfcCampi reports failure, the caller gets null
        /// instead of a circle.
        /// </summary>
        public static IfcCircle DecodeLine(System.IO.StreamReader sr, string inpline)
        {
            campo[] cs
                = { campo.OID, campo.valore };
            ArrayList campiout
                = new ArrayList();
            int myOID = 0;
            if (IFCin.DecodeIfcCampi(sr, inpline, cs, ref myOID, ref campiout))
            {
                return new IfcCircle(myOID, (int)campiout[0], (double)campiout[1]);
            }
            else
            {
                return null;
            }
        }
    }

}
