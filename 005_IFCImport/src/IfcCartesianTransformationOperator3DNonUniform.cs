/*
 * Reads a non-uniform 3D Cartesian transformation operator from a STEP line: DecodeLine parses
 * seven fields through IFCin.DecodeIfcCampi, then builds the object, whose constructor forwards
 * six values to the base and keeps the last two scale factors.
 */
using System;
using System.Collections;
using System.IO;
namespace IFCImport
{
    class IfcCartesianTransformationOperator3DNonUniform : IfcCartesianTransformationOperator3D
    {
        public double scala2;
        public double scala3;
        public IfcCartesianTransformationOperator3DNonUniform(int myOID, int A1, int A2, int Ori, double sca, int A3,double sca2,double sca3)
            :base( myOID,  A1,  A2,  Ori,  sca,  A3)
        {
            scala2 = sca2;
            scala3 = sca3;
        }
        public static IfcCartesianTransformationOperator3DNonUniform DecodeLine(StreamReader sr, String inpline)
        {
            ArrayList parametri = new ArrayList();
            int StepClassOID = 0;
            // Field pattern: references at positions 0-2 and 4, numbers at 3, 5 and 6; the casts
            // below rely on this order.
            campo[] campi = new campo[] { campo.OID, campo.OID, campo.OID, campo.valore, campo.OID, campo.valore, campo.valore };
            // A failed decode yields null.
            if (IFCin.DecodeIfcCampi(sr, inpline, campi, ref StepClassOID, ref parametri) == false) return null;
            IfcCartesianTransformationOperator3DNonUniform ris = new IfcCartesianTransformationOperator3DNonUniform(StepClassOID, (int)parametri[0], (int)parametri[1], (int)parametri[2], (double)parametri[3], (int)parametri[4],(double)parametri[5],(double) parametri[6]);
            return ris;
        }
    }
}
