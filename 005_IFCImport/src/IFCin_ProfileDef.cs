using System;
using System.IO;
using MyUtils;
using System.Collections;
using TALVIVIK;

namespace IFCImport
{
    /// <summary>
    /// The profile specifies the shape of the transverse section in 2D, and may be used to define the shape of the 
    /// transverse section of beams, columns, or the material profile of a layered material. The bounded profiles include 
    /// open paths, as described by indexed poly-curves, and closed paths, as described by closed profile definitions such as 
    /// IfcCircleHollowProfileDef. The IfcProfileDefwhich is used within IfcExtrudedAreaSolid, swept profile of surface 
    /// solids, or as clipping boundaries.
    /// </summary>
    public class IfcProfileDef:IfcInEntity 
    {
        protected string tipo; //"AREA", "CURVE" o "UNSPECIFIED"
        protected string name; //nome dello stesso tipo del profilo, ma qui considerato senza parametri. Es.: IFCCIRCLEHOLLOWPROFILEDEF

        public IfcProfileDef(int myOID, string t, string n) : base (myOID) {
            tipo = t; name = n;
        }

        /// <summary>
        /// fornisce una forma approssimata per il primo contorno definito nel profilo
        /// </summary>
        /// <returns></returns>
        public virtual double [][][][] Shape() {
            double [][][][] risul = null;
            return risul;
        }

    }

    /// <summary>
    /// Il profilo parametrico si distingue da quello indicizzato poly-loop. 
	/// Include gli standard metrici IFCCIRCLEHOLLOWPROFILEDEF, IFCRECTANGLEHOLLOWPROFILEDEF, IFCUSHAPEPROFILEDEF, IFCTSHAPEPROFILEDEF
	/// </summary>
    internal class IfcParametricProfileDef : IfcProfileDef
    {
        /// <summary>
        /// Filled from the third decoded field (the OID key) in every DecodeLine below.
        /// </summary>
        private int rif2DOID; //IfcTrimmedCurve dove nel caso Dolmen e' contenuta la curva 2D,
        //per tutti i tipi di profilo definiti parametricamente

        public IfcParametricProfileDef (int myOID, string t, string n, int rOID): 
            base (myOID, t, n) {
            rif2DOID = rOID;
        }

        public int RifOID {
            get { return rif2DOID; }
        }
        /// <summary>
        /// base del profilo definito parametricamente (ridefinito nelle specializzazioni)
        /// </summary>
        public virtual double Base (double moltl) { 
            return 0; 
        }
        /// <summary>
        /// altezza del profilo definito parametricamente (ridefinito nelle specializzazioni)
        /// </summary>
        public virtual double Altezza(double moltl) {
            return 0;
        }

        /// <summary>
        /// Compared with radius * moltl. Radii below it count as sharp corners. For example, moltl
        /// = 0.001 turns a fillet of 8.4 into 0.0084, which is below 0.1.
        /// </summary>
        protected static double tollraggio = 0.1; //tolleranza sulla lunghezza per il riconoscimento di area discretizzabile come rettangolare
        /// <summary>
        /// Compared with slope * moltan.
        /// </summary>
        protected static double tollslope = 0.005; //tolleranza sulla pendenza per il riconoscimento di area discretizzabile come rettangolare

        /// <summary>
        /// Crea la corrispondente sezione Dolmen, che puï¿½ risultare null
        /// </summary>
        /// <param name="moltl">moltiplicatore delle lunghezze</param>
        /// <param name="pmat">puntatore al materiale</param>
        /// <returns></returns>
        public virtual Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            Sezione newsez = null;
            return newsez;
        }

        /// <summary>
        /// Fills conto with loops of {x, y, r} in file units. moltl is only compared with
        /// thresholds and never applied to coordinates. r is the radius of the arc leaving that
        /// vertex toward the next one, and 0 means a straight side. Outer loops run clockwise with
        /// y up, holes run the other way, and r takes the sign of the turn. On false, conto may be
        /// left as the caller passed it.
        /// </summary>
        public virtual bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        { 
            return false; 
        }
        
    }
    /// <summary>
    /// The cardinal point that shall be used shall be the centre of the circle.
    /// </summary>
    internal class IfcCircleProfileDef : IfcParametricProfileDef
    {
        private double raggio;
        public IfcCircleProfileDef (int myOID, string t, string na, int irif, double r):
            base (myOID, t, na, irif) {
            raggio = r;
        }

        /// <summary>
        /// Decodifica 
        /// </summary>
        public static IfcCircleProfileDef DecodeLine (StreamReader sr, string inpline)
        {
            ArrayList risultati = new ArrayList();
            int indfinale = 0;
            campo[] camchiave = { campo.pntenum, default(campo), campo.OID, campo.valore };
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati)) {
                IfcCircleProfileDef mypro = new IfcCircleProfileDef(indfinale, (string)risultati[0], (string)risultati[1],
                    (int) risultati[2], (double) risultati[3]);
                return mypro;
            }
            return null;
        }

        public double Raggio {
            get { return raggio; }
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            // Passes the diameter in scaled units. For example, raggio 100 with moltl 0.001 gives
            // 0.2.
            Sezione newsez = new SezioneCircolare(pmat, 2 * raggio * moltl);
            return newsez;
        }

        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            //conto esterno:
            conto = new double[1][][];
            conto[0] = new double[4][];
            // Four vertices at left, top, right and bottom, each starting a quarter arc of radius
            // raggio.
            conto[0][0] = new double[3] {-raggio, 0, raggio};
            conto[0][1] = new double[3] {0, raggio, raggio};
            conto[0][2] = new double[3] {raggio, 0, raggio};
            conto[0][3] = new double[3] {0, -raggio, raggio};

            return true;
        }

        public override double[][][][] Shape() {
            double[][][][] risul = new double[1][][][];
            risul[0] = new double[1][][];

            risul[0][0] = new double[9][];
            for (int i = 0; i < 9; i++) {
                risul[0][0][i] = new double[2];
            }
            // Index 7 - i holds angle i * 45°, so the vertices run clockwise. Index 0 is at 315°,
            // and index 8 repeats it to close the loop.
            for (int i = 0; i < 8; i++) {
                risul[0][0][7 - i][0] = raggio * Math.Cos(i * Math.PI / 4.0); 
                risul[0][0][7 - i][1] = raggio * Math.Sin(i * Math.PI / 4.0);
            }
            risul[0][0][8][0] = risul[0][0][0][0]; risul[0][0][8][1] = risul[0][0][0][1];
            return risul;
        }


    }

    /// <summary>
    /// The cardinal point between the centre of the circle and the centre of the wall thickness.
    /// </summary>
    internal class IfcCircleHollowProfileDef : IfcParametricProfileDef
    {
        private double raggio, thickness;
        public IfcCircleHollowProfileDef (int myOID, string t, string na, int irif, double r, double th):
            base (myOID, t, na, irif) {
            raggio = r;
            thickness = th;
        }

        public override double Base(double moltl) {
            return raggio * moltl;
        }

        public override double Altezza(double moltl) {
            return raggio * moltl;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            // Outer and inner diameters. For example, raggio 100, thickness 5 and moltl 0.001 give
            // 0.2 and 0.19.
            Sezione newsez = new SezioneTuboCircolare(pmat, 2 * raggio * moltl, 2 * moltl * (raggio - thickness));
            return newsez;
        }

        public static IfcCircleHollowProfileDef DecodeLine (StreamReader sr, string inpline)
        {
            ArrayList risultati = new ArrayList();
            int indfinale = 0;
            campo[] camchiave = { campo.pntenum, default(campo), campo.OID, campo.valore, campo.valore };
            //"IFCCIRCLEHOLLOWPROFILEDEF(.AREA., '1stProfil-ID-3', $, 'AXIS2PLACEMENT2D(#2, #3)', 200., 5.)"
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati))
                return  new IfcCircleHollowProfileDef(indfinale, (string) risultati[0], (string) risultati[1], (int) risultati[2],
                    (double) risultati[3], (double) risultati[4]);
            return null;
        }

        public double Raggio {
            get { return raggio; }
        }

        public double Spessore {
            get { return thickness; }
        }

        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            //conto esterno:
            conto = new double[2][][];
            conto[0] = new double[4][];
            conto[0][0] = new double[3] {-raggio, 0, raggio};
            conto[0][1] = new double[3] {0, raggio, raggio};
            conto[0][2] = new double[3] {raggio, 0, raggio};
            conto[0][3] = new double[3] {0, -raggio, raggio};
            //conto interno:
            conto[1] = new double[4][];
            // rint is used as computed. If thickness reaches raggio, rint becomes zero or
            // negative.
            double rint = raggio - thickness;
            // The inner loop runs counterclockwise, so every arc carries -rint.
            conto[1][0] = new double[3] { -rint, 0, -rint };
            conto[1][1] = new double[3] { 0, -rint, -rint };
            conto[1][2] = new double[3] { rint, 0, -rint };
            conto[1][3] = new double[3] { 0, rint, -rint };
            return true;
        }

    }

    /// <summary>
    /// The placement of the rectangle shall be at its point of symmetry. 
    /// The respective definitional directions coincide with the directions of the local placement.
    /// </summary>
    internal class IfcRectangleHollowProfileDef : IfcParametricProfileDef
    {
        double xdim, ydim, wallthickness, innerradius, outerradius;

        public IfcRectangleHollowProfileDef(int myOID, string t, string na, int irif, double b, double h, 
            double wth, double ir, double our)
            : base(myOID, t, na, irif)
        {
            xdim = b;  ydim = h; wallthickness = wth; innerradius = ir; outerradius = our;
        }

        public override double Base(double moltl)
        {
            return xdim * moltl;
        }

        public override double Altezza(double moltl)
        {
            return ydim * moltl;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            Sezione mysez = null;
            // A box section is built only when both radii scale below tollraggio. Otherwise the
            // result is null.
            if (innerradius * moltl < tollraggio && outerradius * moltl < tollraggio) {
                mysez = new SezioneACassone(pmat, xdim * moltl, ydim * moltl, wallthickness * moltl);
            }
            return mysez;
        }

        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            conto = new double[2][][];
            double raggext = outerradius; double raggint = innerradius;
            // For example, xdim 200 and wallthickness 10 give b = 100 and bint = 90.
            double b = 0.5 * xdim; double h = 0.5 * ydim; double bint = 0.5 * xdim - wallthickness; 
            double hint = 0.5 * ydim - wallthickness;
            // The outline keeps arcs down to 1.0E-4 scaled, while StandardDolmenSez rejects radii
            // from 0.1 up. A radius between the two gives a rounded outline and still a box
            // section.
            if (moltl * raggext > 1.0E-4) { //arrotondamento esterno
                conto[0] = new double[8][];
                // Each corner becomes an arc. The radius sits on vertices 1, 3, 5 and 7, the
                // vertices where each arc starts.
                conto[0][0] = new double[3] { -b, -h + raggext, 0 };
                conto[0][1] = new double[3] { -b, h - raggext, raggext };
                conto[0][2] = new double[3] { -b + raggext, h, 0 };
                conto[0][3] = new double[3] { b - raggext, h, raggext };
                conto[0][4] = new double[3] { b, h - raggext, 0 };
                conto[0][5] = new double[3] { b, -h + raggext, raggext };
                conto[0][6] = new double[3] { b - raggext, -h, 0 };
                conto[0][7] = new double[3] { -b + raggext, -h, raggext };
            }
            else { //spigoli vivi
                conto[0] = new double[4][];
                conto[0][0] = new double[3] { -b, -h, 0 };
                conto[0][1] = new double[3] { -b, h, 0 };
                conto[0][2] = new double[3] { b, h, 0 };
                conto[0][3] = new double[3] { b, -h, 0 };
            }

            if (moltl * raggint > 1.0E-4) { //arrotondamento interno
                conto[1] = new double[8][];
                // Counterclockwise. Arcs start at the even vertices and carry -raggint.
                conto[1][0] = new double[3] { -bint, -hint + raggint, -raggint };
                conto[1][1] = new double[3] { -bint + raggint, -hint, 0 };
                conto[1][2] = new double[3] { bint - raggint, -hint, -raggint };
                conto[1][3] = new double[3] { bint, -hint + raggint, 0 };
                conto[1][4] = new double[3] { bint, hint - raggint, -raggint };
                conto[1][5] = new double[3] { bint - raggint, hint, 0 };
                conto[1][6] = new double[3] { -bint + raggint, hint, -raggint };
                conto[1][7] = new double[3] { -bint, hint - raggint, 0 };
            }
            else { //spigoli vivi
                conto[1] = new double[4][];
                conto[1][0] = new double[3] { -bint, -hint, 0 };
                conto[1][1] = new double[3] { bint, -hint, 0 };
                conto[1][2] = new double[3] { bint, hint, 0 };
                conto[1][3] = new double[3] { -bint, hint, 0 };
            }

            return true;
        }

        public static IfcRectangleHollowProfileDef DecodeLine (StreamReader sr, string inpline)
        {
            ArrayList risultati = new ArrayList();
            int indfinale = 0;
            // Eight keys. Their order must match the casts in the constructor call below.
            campo[] camchiave = { campo.pntenum, default(campo), campo.OID, campo.valore, campo.valore, campo.valore, 
                                    campo.valore, campo.valore };
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati))
                return new IfcRectangleHollowProfileDef(indfinale, (string)risultati[0], (string)risultati[1],
                    (int)risultati[2], (double)risultati[3], (double)risultati[4], (double)risultati[5], (double)risultati[6],
                    (double)risultati[7]);
            return null;
        }
    }

    /// <summary>
    /// The placement of the rectangle shall be at its point of symmetry. 
    /// The respective definitional directions coincide with the directions of the local placement.
    /// </summary>
    internal class IfcRectangleProfileDef : IfcParametricProfileDef
    {
        double bas, alt;

        public IfcRectangleProfileDef (int myOID, string t, string na, int irif, double b, double h):
            base(myOID, t, na, irif) {
            bas = b; alt = h;
        }

        public override double Base(double moltl) {
            return bas * moltl;
        }

        public override double Altezza (double moltl) {
            return alt * moltl;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            // Never null. The rectangle needs no tolerance test.
            Sezione newsez = new SezioneRettangolare(pmat, bas * moltl, alt * moltl);
            return newsez;
        }

        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            //conto esterno:
            conto = new double[1][][];
            conto[0] = new double[4][];
            double b = 0.5 * bas; double h = 0.5 * alt;
            // Clockwise from the top-left corner, with straight sides only.
            conto[0][0] = new double[3] { -b, h, 0 }; 
            conto[0][1] = new double[3] { b, h, 0};
            conto[0][2] = new double[3] { b, -h, 0 };
            conto[0][3] = new double[3] { -b, -h, 0 };
            return true;
        }

        public static IfcRectangleProfileDef DecodeLine (StreamReader sr, string inpline)
        {
            ArrayList risultati = new ArrayList();
            int indfinale = 0;
            campo[] camchiave = { campo.pntenum, default(campo), campo.OID, campo.valore, campo.valore };
            // "IFCRECTANGLEPROFILEDEF(.AREA., '1stProfil-ID-2', $, 'AXIS2PLACEMENT2D(#2, #3)', 200., 300.)"
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati)) {
                IfcRectangleProfileDef mypro = new IfcRectangleProfileDef(indfinale, (string) risultati[0],
                    (string) risultati[1], (int) risultati[2], (double) risultati[3], (double) risultati[4]);
                return mypro;
            }
            return null;
        }

        public override double[][][][] Shape() {
            double[][][][] risul = new double[1][][][];
            risul[0] = new double[1][][];
            risul[0][0] = new double[5][];
            for (int i = 0; i < 5; i++) {
                risul[0][0][i] = new double[2];
            }
            // Counterclockwise from the top-right corner, unlike CreaContoSezXY. Index 4 closes
            // the loop.
            risul[0][0][0][0] = 0.5 * bas; risul[0][0][0][1] = 0.5 * alt;
            risul[0][0][1][0] = -0.5 * bas; risul[0][0][1][1] = 0.5 * alt;
            risul[0][0][2][0] = -0.5 * bas; risul[0][0][2][1] = -0.5 * alt;
            risul[0][0][3][0] = 0.5 * bas; risul[0][0][3][1] = -0.5 * alt;
            risul[0][0][4][0] = risul[0][0][0][0]; risul[0][0][4][1] = risul[0][0][0][1];
            return risul;
        }
    }

    /// <summary>
    /// The placement of the U-shape shall be at the centre of gravity for non-tapered sections. For tapered sections the 
    /// placement shall be at the intersection of the tapered flange outer surface with the middle of the web 
    /// (in situ : (tw/2, Depth - Slope.Tan [bf/2 - tw/2] - TF/2 )).
    /// </summary>
    internal class IfcUShapeProfileDef : IfcParametricProfileDef
    {
        //name\datatype\unit code\property unit code\minimum\recommended minimum \minimum\recommended minimum\recommended minimum\ recommended
        //Depth\Length\LENGTHUNIT\-\0.\-\0.\-\-\-\-
        //FlangeWidth\Length\LENGTHUNIT\- \ 0. \-\0.\-\-\-\-
        //WebThickness\Length\LENGTHUNIT\- \ 0. \-\0.\-\-\-\-
        //FlangeThickness\Length\LENGTHUNIT\- \ 0. \-\0.\-\-\-\-
        //FilletRadius\PositiveLengthMeasure\LENGTHUNIT\- \ 0. \-\0.\-\-\-\-
        //EdgeRadius\PositiveLengthMeasure\LENGTHUNIT\- \ 0. \-\0.\-\-\-\-
        //FlangeSlope\PlaneAngleMeasure\PLANEANGLEUNIT\- \ 0. \-\0.\-\-\-\-

        private double depth, flangewidth, webthickness, flangethickness, filletradius, edgeradius, flangeslope;

        public IfcUShapeProfileDef(int myOID, string t, string na, int irif, double d, double fw, double wth,
            double fth, double fr, double er, double fs):
            base(myOID, t, na, irif) {
            depth = d; flangewidth = fw; webthickness = wth; flangethickness = fth;
            filletradius = fr; edgeradius = er; flangeslope = fs;
        }

        public override double Base(double moltl) {
            return flangewidth * moltl;
        }

        public override double Altezza(double moltl) {
            return depth * moltl;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            Sezione mysez = null;
            // The two radii and the flange slope are tested. flangethickness is passed for both flanges.
            if (filletradius * moltl < tollraggio && edgeradius * moltl < tollraggio && Math.Abs(flangeslope * moltan) < tollslope)
                mysez = new SezioneAC (pmat, Base(moltl), Altezza(moltl), moltl * flangethickness,
                    moltl * flangethickness, moltl * webthickness);
            return mysez;
        }

        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            // The web lies at x = -bf and the flanges reach to x = +bf. Only the upper half is
            // built here, and the lower half is mirrored below.
            double bf = 0.5 * flangewidth; double depth2 = 0.5 * depth; double tw = webthickness; double tf = flangethickness;
            double r = filletradius; double e = edgeradius; double slope = moltan * flangeslope;
            ArrayList puntiprof = new ArrayList();
            double[] p, p2, p3, p4, p5, p6, p7, p8, p9, p10; int numvertprimaparte, i, j;
            p = new double[3] { -bf, depth2, 0 };
            puntiprof.Add(p);

            //p2 esterno del flange o lato con l'arrotondamento "edge":
            if (moltl * e < tollraggio) {
                p2 = new double[3] { bf, depth2, 0 }; puntiprof.Add(p2);
                // The inner flange face is the line through (0, depth2 - tf) with slope
                // tan(slope). p3 and p4 are its points at x = bf and x = -bf + tw. For example,
                // depth 200.6, tf 6 and slope 0 give y = 94.3.
                p3 = new double[3] { bf, depth2 - tf + bf * Math.Tan(slope), 0 }; puntiprof.Add(p3);
            }
            else {
                p2 = new double[3] { bf - e, depth2, e }; puntiprof.Add(p2);
                p3 = new double[3] { bf, depth2 - e, 0 };  puntiprof.Add(p3);
                double[] c1 = new double[3]; double[] c2 = new double[3];
                // If the fillet cannot be built, the whole outline is abandoned.
                if (!MyGeomUtil.Raccorda(e, bf, depth2 - e, bf,
                    depth2 - tf + bf * Math.Tan(slope), 0, depth2 - tf, ref c1, ref c2)) 
                    return false;
                // Tags c1 as the start of the edge arc, which ends at c2.
                c1[2] = e;
                puntiprof.Add(c1); puntiprof.Add(c2);
            }
            
            //p4 flange all'estradosso del flangia:
            p4 = new double[3] { -bf + tw, depth2 - tf - (bf - tw) * Math.Tan(slope), 0 };
            if (moltl * r < tollraggio)
                puntiprof.Add(p4);
            else {
                double[] c1 = new double[3]; double[] c2 = new double[3];
                if (!MyGeomUtil.Raccorda(r, 0, depth2 - tf, p4[0], p4[1], -bf + tw, 0, ref c1, ref c2)) 
                    return false;
                // The fillet turns the opposite way, so c1 carries -r. c2 ends the arc on the web
                // face.
                c1[2] = -r; puntiprof.Add(c1); puntiprof.Add(c2);
            }

            numvertprimaparte = puntiprof.Count;
            conto = new double[1][][];
            conto[0] = new double[2 * numvertprimaparte][];
            for (i = 0; i < numvertprimaparte; i++) {
                conto[0][i] = (double[]) puntiprof[i];
            }
            // Mirrors the first half across the x axis in reverse order, so the loop keeps its
            // direction. Each radius tag moves to the vertex where the mirrored arc starts. For example, with 4 vertices in the
            // first half, vertex 4 mirrors vertex 3 and vertex 7 mirrors vertex 0.
            for (j = 0; j < numvertprimaparte; j++) { //parte speculare a quella precedente 
                conto[0][numvertprimaparte + j] = new double[3];
                conto[0][numvertprimaparte + j][0] = conto[0][numvertprimaparte - j - 1][0];
                conto[0][numvertprimaparte + j][1] = - conto[0][numvertprimaparte - j - 1][1];
                conto[0][numvertprimaparte + j][2] = (j < numvertprimaparte - 1) ? conto[0][numvertprimaparte - j - 2][2] : 0;
            }
            return true;
        }

        public static IfcUShapeProfileDef DecodeLine (StreamReader sr, string inpline)
        {
            ArrayList risultati = new ArrayList();
            int indfinale = 0;
            // Eleven keys, in the same order as the constructor parameters.
            campo[] camchiave = { campo.pntenum, default(campo), campo.OID, campo.valore, campo.valore, campo.valore, 
                campo.valore, campo.valore, campo.valore, campo.valore, campo.valore };
            //"IFCUSHAPEPROFILEDEF(.AREA., '1stProfil-ID-6', $, 'AXIS2PLACEMENT2D(#2, #3)', 200.6, 74.8, 4.8, 6., 
            //                      8.4, 11.5, 8.)"
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati))
                return new IfcUShapeProfileDef(indfinale, (string)risultati[0], (string)risultati[1],
                    (int)risultati[2], (double)risultati[3], (double)risultati[4], (double)risultati[5], (double)risultati[6],
                    (double)risultati[7], (double)risultati[8], (double)risultati[9]);
            return null;
        }
    }

    /// <summary>
    /// The cardinal point that shall be used 
    /// is the intersection of the points on the centrelines of the web and flanges on the outer surface of the lower flange.
    /// </summary>
    internal class IfcTShapeProfileDef : IfcParametricProfileDef
    {
        private double depth, flangewidth, webthickness, flangethickness, filletradius, 
            flangeedgeradius, webedgeradius, webslope, flangeslope;

        public IfcTShapeProfileDef(int myOID, string t, string na, int irif, double d, double fw, double wth,
            double fth, double fr, double fer, double wer, double ws, double fs)
            : base(myOID, t, na, irif) {
                depth = d; flangewidth = fw; webthickness = wth; flangethickness = fth; filletradius = fr; 
                flangeedgeradius = fer; webedgeradius = wer; webslope = ws; flangeslope = fs;
        }

        public override double Base(double moltl) {
            return flangewidth * moltl;
        }

        public override double Altezza(double moltl) {
            return depth * moltl;
        }

        public override Sezione StandardDolmenSez(double moltl, double moltan, int pmat)
        {
            // Any radius or slope beyond tolerance gives null, and all tests must pass before a
            // SezioneAT is built.
            if (filletradius * moltl > tollraggio) return null; //arrotondamento (radio) stimato in metri (non moltiplicabile per zero)
            if (flangeedgeradius * moltl > tollraggio) return null; //arrotondamento (edgeradiusFlangePartTop) stimato in metri non moltiplicabile per zero 
            if (webedgeradius * moltl > tollraggio) return null; //arrotondamento (edgeradiusWebPartTop) stimato in metri 
            if (filletradius * moltl > tollraggio) return null; //arrotondamento (filletradiusWebPartBottom) stimato in metri
            if (webslope * moltan > tollslope) return null; //Pendenza dell'anima
            if (flangeslope * moltan > tollslope) return null; //Pendenza interna delle flangie
            Sezione mysez = new SezioneAT(pmat, Base(moltl), Altezza(moltl), moltl * flangethickness, moltl * webthickness);
            return mysez;
        }

        public override bool CreaContoSezXY(double moltl, double moltan, ref double[][][] conto)
        {
            ArrayList puntiprof = new ArrayList();
            // tfb is a quarter of the flange width. For example, a width of 74.8 gives tfa = 37.4
            // and tfb = 18.7.
            double tfa = 0.5 * flangewidth;  double tfb = 0.5 * tfa;
            double depth2 = 0.5 * depth; //netto quota estradosso trave 
            double tw = webthickness; //spessore anima
            double tf = flangethickness; //spessore delle flangie
            double pendanima = moltan * webslope; //pendenza dell'anima
            double pendflangie = moltan * flangeslope; //pendenza delle flangie
            double re = flangeedgeradius; //raggio di raccordo cima del flange IFCT shape
            double we = webedgeradius;
            double r = filletradius;

            double[] p1 = new double[3] { tfa, depth2, 0 };
            puntiprof.Add(p1);
            // The flange face passes through (tfb, depth2 - tf). Because tfa - tfb = tfb, its
            // height at the tip rises by tfb * tan(pendflangie).
            double[] p2 = new double[3] { tfa, depth2 - tf + tfb * Math.Tan(pendflangie), 0 };
            if (moltl * re < tollraggio) {
                puntiprof.Add(p2);
            }
            else {
                double[] c1 = new double[3]; double[] c2 = new double[3];
                if (!MyGeomUtil.Raccorda(re, p1[0], p1[1], p2[0], p2[1], tfb, depth2 - tf, ref c1, ref c2))
                    return false;

                c1[2] = re;
                puntiprof.Add(c1); puntiprof.Add(c2);
            }

            double[] p4 = new double[3] { tfb, depth2 - tf, 0 };
            // p5 and p6 define the web face, which is x = 0.5 * tw at y = 0 and widens by
            // tan(pendanima) per unit of height.
            double[] p5 = new double[3] { 0.5 * tw, 0.0, 0 };
            double[] p6 = new double[3] { 0.5 * tw + depth2 * Math.Tan(pendanima), depth2, 0 };
            double[] p7 = new double[3];
            // p7 is where the flange face meets the web face. If they do not intersect, the
            // outline is abandoned.
            if (!MyGeomUtil.IntersRettaRetta(p2[0], p2[1], p4[0], p4[1], p5[0], p5[1], p6[0], p6[1],
                ref p7[0], ref p7[1]))
                return false;

            if (moltl * r < tollraggio) {
                puntiprof.Add(p7);
            }
            else {
                double[] c1 = new double[3]; double[] c2 = new double[3];
                if (!MyGeomUtil.Raccorda(r, p4[0], p4[1], p7[0], p7[1], p5[0], p5[1], ref c1, ref c2)) 
                    return false;
                // The flange-to-web arc turns the opposite way, hence -r.
                c1[2] = -r;
                puntiprof.Add(c1); puntiprof.Add(c2);
            }

            // p9 is the web face at the bottom, y = -depth2.
            double[] p9 = new double[3] { 0.5 * tw - depth2 * Math.Tan(pendanima), -depth2, 0 };
            if (moltl * we < tollraggio)
                puntiprof.Add(p9);
            else {
                double[] c1 = new double[3]; double[] c2 = new double[3];
                if (!MyGeomUtil.Raccorda(we, p5[0], p5[1], p9[0], p9[1], 0, -depth2, ref c1, ref c2))
                    return false;
                c1[2] = we;
                puntiprof.Add(c1); puntiprof.Add(c2);
            }

            int numvertprimaparte = puntiprof.Count;
            conto = new double[1][][];
            conto[0] = new double[2 * numvertprimaparte][];
            int i, j;
            for (i = 0; i < numvertprimaparte; i++) {
                conto[0][i] = (double[]) puntiprof[i];
            }
            // Mirrors the first half across the y axis in reverse order, moving each radius tag
            // to the vertex where the mirrored arc starts.
            for (j = 0; j < numvertprimaparte; j++) { //parte speculare a quella precedente 
                conto[0][numvertprimaparte + j] = new double[3];
                conto[0][numvertprimaparte + j][0] = -conto[0][numvertprimaparte - j - 1][0];
                conto[0][numvertprimaparte + j][1] = conto[0][numvertprimaparte - j - 1][1];
                conto[0][numvertprimaparte + j][2] = (j < numvertprimaparte - 1) ? conto[0][numvertprimaparte - j - 2][2] : 0;
            }
            return true;
        }

        public static IfcTShapeProfileDef DecodeLine (StreamReader sr, string inpline)
        {
            ArrayList risultati = new ArrayList();
            int indfinale = 0;
            // Thirteen keys, in the same order as the constructor parameters.
            campo[] camchiave = { campo.pntenum, default(campo), campo.OID, campo.valore, campo.valore, campo.valore, 
                campo.valore, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore, campo.valore };
            //"IFCTSHAPEPROFILEDEF(.AREA., '1stProfil-ID-13', $, 'AXIS2PLACEMENT2D(#2, #3)', 200.6, 74.8, 4.8, 6., 
            //                     8.4, 11.5, 8., 5., 5.)"
            if (IFCin.DecodeIfcCampi(sr, inpline, camchiave, ref indfinale, ref risultati))
                return new IfcTShapeProfileDef(indfinale, (string)risultati[0], (string)risultati[1],
                    (int)risultati[2], (double)risultati[3], (double)risultati[4], (double)risultati[5], (double)risultati[6],
                    (double)risultati[7], (double)risultati[8], (double)risultati[9], (double)risultati[10], 
                    (double)risultati[11]);
            return null;
        }
    }
}
