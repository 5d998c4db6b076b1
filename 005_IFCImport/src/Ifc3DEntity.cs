/*
 * Turns IFC transformation-operator and representation-context records into small entity objects,
 * and moves solid geometry from local to project coordinates. Each DecodeLine passes its field
 * layout to IFCin.DecodeIfcCampi and builds the entity from the returned list, or returns null
 * when decoding fails. CartesianTranformation3D and CartesianTranformation2D apply an origin row,
 * a set of axis rows and a scale. The solid classes call GeometryTransform to send every point
 * through a chain of transforms: the local placement for swept solids, then an optional mapping
 * matrix and operator, then the project rules. Each solid is transformed only once, because its
 * own data records that the work is done.
 */
using System.IO;
using System.Collections;
using MyUtils;

namespace IFCImport
{
    /// <summary>
    /// Holds the references of a 2D transformation operator: two axis OIDs, the origin OID and a
    /// scale factor.
    /// </summary>
    class IfcCartesianTransformationOperator2D : IfcInEntity
    {
        public int[] AxOID;
        public int OriOID;
        public double scalefact; //Scale if is an operator 3D

        /// <summary>
        /// A scale of zero or below is replaced by 1.0, so sca = 0 or sca = -2 both store scalefact
        /// = 1.0.
        /// </summary>
        public IfcCartesianTransformationOperator2D(int myOID, int A1, int A2, int Ori, double sca)
            : base(myOID)
        {
            AxOID = new int[2];
            AxOID[0] = A1;
            AxOID[1] = A2;
            OriOID = Ori;
            scalefact = sca;
            if (scalefact <= 0.0)
            {
                scalefact = 1.0;
            }
        }

        /// <summary>
        /// The layout is three OIDs then one value, read back in that order from retcampi. madreOID
        /// receives the record's own id. The casts assume the decoder yields int for OID fields and
        /// double for value fields.
        /// </summary>
        public static IfcCartesianTransformationOperator2D DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList retcampi = new ArrayList();
            int madreOID = 0;



            campo[] tipocampi = { campo.OID, campo.OID, campo.OID, campo.valore };
            if (IFCin.DecodeIfcCampi(sr, inpline, tipocampi, ref madreOID, ref retcampi))
            {

                return new IfcCartesianTransformationOperator2D(madreOID,
                    (int)retcampi[0], (int)retcampi[1], (int)retcampi[2], (double)retcampi[3]);
            }
            return null;

        }
    }

    /// <summary>
    /// The 3D operator's third axis is the fifth field, after the scale, which is why the
    /// constructor takes A3 last.
    /// </summary>
    class IfcCartesianTransformationOperator3D : IfcInEntity
    {
        public int[] AxOID;
        public int OriOID;
        public double scalefact; //Scale if is an operator 3D

        public IfcCartesianTransformationOperator3D(int myOID, int A1, int A2, int Ori, double sca, int A3)
            : base(myOID)
        {
            AxOID = new int[3];
            AxOID[0] = A1;
            AxOID[1] = A2;
            AxOID[2] = A3;
            OriOID = Ori;
            scalefact = sca;
        }

        /// <summary>
        /// The layout is OID, OID, OID, value, OID, so retcampi[4] becomes the third axis AxOID[2].
        /// </summary>
        public static IfcCartesianTransformationOperator3D DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList retcampi = new ArrayList();
            int madreOID = 0;



            campo[] tipocampi = { campo.OID, campo.OID, campo.OID, campo.valore,campo.OID};
            if (IFCin.DecodeIfcCampi(sr, inpline, tipocampi, ref madreOID, ref retcampi))
            {

                return new IfcCartesianTransformationOperator3D(madreOID,
                    (int)retcampi[0], (int)retcampi[1], (int)retcampi[2], (double)retcampi[3], (int)retcampi[4]);
            }
            return null;

        }
    }

    /// <summary>
    /// Non-uniform variant: the inherited scalefact is the first scale factor, and scala2 and
    /// scala3 hold the second and third.
    /// </summary>
    class IfcCartesianTransformationOperator3DNonUniform : IfcCartesianTransformationOperator3D
    {
        public double scala2;
        public double scala3;

        public IfcCartesianTransformationOperator3DNonUniform(int myOID, int A1, int A2, int Ori, double sca, int A3, double sca2, double sca3)
            : base(myOID, A1, A2, Ori, sca, A3)
        {
            scala2 = sca2;
            scala3 = sca3;
        }

        /// <summary>
        /// Extends the 3D layout with two trailing values, read as retcampi[5] and retcampi[6].
        /// </summary>
        public static IfcCartesianTransformationOperator3DNonUniform DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList retcampi = new ArrayList();
            int madreOID = 0;

            campo[] tipocampi = { campo.OID, campo.OID, campo.OID, campo.valore, campo.OID,campo.valore,campo.valore};
            if (IFCin.DecodeIfcCampi(sr, inpline, tipocampi, ref madreOID, ref retcampi))
            {
                return new IfcCartesianTransformationOperator3DNonUniform(madreOID,
                    (int)retcampi[0], (int)retcampi[1], (int)retcampi[2], (double)retcampi[3], (int)retcampi[4],
                    (double)retcampi[5], (double)retcampi[6]);
            }
            return null;

        }
    }

    /// <summary>
    /// Keeps only a space dimension and one referenced OID from a representation context record.
    /// </summary>
    class IfcGeometricRepresentationContext : IfcInEntity
    {
        int spacedim;
        int rifOID;

        public IfcGeometricRepresentationContext(int myOID, int sdim, int rif)
            : base(myOID)
        {
            spacedim = sdim;
            rifOID = rif;
        }

        public static IfcGeometricRepresentationContext DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList retcampi = new ArrayList();
            int madreOID = 0;
   

            // The first two fields are marked none. Index 2, a value, is cast to int as the
            // dimension, and index 4, the first OID, becomes rifOID. The value at index 3 and the
            // OID at index 5 are decoded but not stored.
            campo[] tipocampi = { campo.none, campo.none, campo.valore,campo.valore,campo.OID,campo.OID };
            if (IFCin.DecodeIfcCampi(sr, inpline, tipocampi, ref madreOID, ref retcampi))
            {

                return new IfcGeometricRepresentationContext(madreOID,
                    (int)retcampi[2], (int)retcampi[4]);
            }
            return null;

        }
    }

    class IfcGeometricRepresentationSubContext : IfcInEntity
    {
        int spacedim;
        int rifOID;
        int parentOID;
        double molt; //Valori tra 0 e 1 il cui profilo deve essere scalato ad esempio per profilo barra di armatura

        public IfcGeometricRepresentationSubContext(int myOID, int sdim, int rif)
            : base(myOID)
        {
            spacedim = sdim;
            rifOID = rif;
        }

        public static IfcGeometricRepresentationSubContext DecodeLine(StreamReader sr, string inpline)
        {
            ArrayList retcampi = new ArrayList();
            int madreOID = 0;


            // Ten fields are decoded, but as in the parent context only indices 2 and 4 are kept.
            campo[] tipocampi = { campo.none, campo.none, campo.valore, campo.valore, campo.OID, campo.OID, campo.OID,campo.valore,campo.pntenum,campo.none };
            if (IFCin.DecodeIfcCampi(sr, inpline, tipocampi, ref madreOID, ref retcampi))
            {

                return new IfcGeometricRepresentationSubContext(madreOID,
                    (int)retcampi[2], (int)retcampi[4]);
            }
            return null;

        }
    }

    /// <summary>
    /// Affine 3D transform: matrasf[0] is the origin and matrasf[1], [2] and [3] are the images of
    /// the x, y and z axes. scala holds one scale factor per output component.
    /// </summary>
    public class CartesianTranformation3D {
        public double[][] matrasf;
        public double[] scala;

        public CartesianTranformation3D(double[][] mat, double sca) {
            scala = new double[3];
            matrasf = mat;
            for (int i = 0; i < 3; i++) {
                scala[i] = sca;
            }
        }

        public CartesianTranformation3D(double[][] mat, double scax, double scay, double scaz) {
            scala = new double[3];
            matrasf = mat;
            scala[0] = scax;
            scala[1] = scay;
            scala[2] = scaz;
        }

        /// <summary>
        /// Computes origin + scala * (x*axis1 + y*axis2 + z*axis3) for each component, so the scale
        /// affects the rotated offset but not the origin. Example: origin (1,0,0), identity axes
        /// and scale 2 map (1,1,1) to (3,2,2). The result is written back into pin.
        /// </summary>
        public void Apply(ref double[] pin) {
            // A temporary is needed because every output component reads all three inputs. Writing
            // straight into pin would feed already transformed values into the later components.
            double[] pout = new double[3];
            for (int i = 0; i < 3; i++) {
                pout[i] = matrasf[0][i] + scala[i] * (matrasf[1][i] * pin[0] + matrasf[2][i] * pin[1] + matrasf[3][i] * pin[2]);
            }
            for (int i = 0; i < 3; i++)
            {
                pin[i] = pout[i];
            }
        }

        /// <summary>
        /// Same as Apply without adding the origin, for direction vectors. With the example above,
        /// (1,1,1) becomes (2,2,2).
        /// </summary>
        public void ApplyToDir(ref double[] pin) {
            double[] pout = new double[3];
            for (int i = 0; i < 3; i++) {
                pout[i] = scala[i] * (matrasf[1][i] * pin[0] + matrasf[2][i] * pin[1] + matrasf[3][i] * pin[2]);
            }
            for (int i = 0; i < 3;i++ )
            {
                pin[i] = pout[i];
            }
        }

    }

    /// <summary>
    /// 2D counterpart: matrasf[0] is the origin, matrasf[1] and matrasf[2] are the axis images, and
    /// a single uniform scale is used.
    /// </summary>
    public class CartesianTranformation2D {
        public double[][] matrasf;
        public double scala;

        public CartesianTranformation2D(double[][] mat, double sca) {
            matrasf = mat;
            scala = sca;
        }

        /// <summary>
        /// Reads and writes only the first two components of pin, so a longer point array keeps its
        /// extra components untouched.
        /// </summary>
        public void Apply(ref double[] pin) {
            double[] pout = new double[2];
            for (int i = 0; i < 2; i++) {
                pout[i] = matrasf[0][i] + scala * (matrasf[1][i] * pin[0] + matrasf[2][i] * pin[1]);
            }
            for (int i = 0; i < 2; i++)
            {
                pin[i] = pout[i];
            }
        }

        public void ApplyToDir(ref double[] pin) {
            double[] pout = new double[2];
            for (int i = 0; i < 2; i++) {
                pout[i] = scala * (matrasf[1][i] * pin[0] + matrasf[2][i] * pin[1]);
            }
            for (int i = 0; i < 2; i++)
            {
                pin[i] = pout[i];
            }

        }

        /// <summary>
        /// The sign of the 2x2 axis determinant tells whether the transform reverses orientation.
        /// Axes (1,0) and (0,-1) give det = -1, so the result is true; a zero determinant returns
        /// false.
        /// </summary>
        public bool Mirror() {
            double det = matrasf[1][0] * matrasf[2][1] - matrasf[1][1] * matrasf[2][0];
            if (det < 0.0) {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Transforms every point of every loop of the profile in place. When the axes mirror, the
        /// profile is then passed to MyGeomUtil.RovesciaProfilo.
        /// </summary>
        public void ApplyToProfile(ref double[][][] contopro) {
            // Apply never changes matrasf, so computing det before the loop gives the same result
            // as after it.
            double det = matrasf[1][0] * matrasf[2][1] - matrasf[1][1] * matrasf[2][0];
            //Applico la trasformazione al profilo e ai suoi buchi
            for (int i = 0; i < contopro.Length; i++)
            {
                for (int j = 0; j < contopro[i].Length; j++)
                {
                    Apply(ref contopro[i][j]);
                }
            }
            if (det < 0.0) {
                MyUtils.MyGeomUtil.RovesciaProfilo(ref contopro);
            }

        }

    }

    public class EleAxis
    {
        public IFCStructElement IFCEle; //Elemento IFC di riferimento


        public void GeometryTransform()
        {

        }

    }

    /// <summary>
    /// Base for solids tied to the IFC element they came from. globalrif is the flag subclasses can
    /// use to make GeometryTransform run once.
    /// </summary>
    public class SolidGeometry
    {
        public IFCStructElement IFCEleFrom; //Elemento IFC di riferimento
        public bool globalrif; //Vero se la trasformazione globale é già stata applicata

        public SolidGeometry(IFCStructElement iele)
        {
            IFCEleFrom = iele;
            globalrif = false;
        }


        public string parentGUID()
        {
            return IFCEleFrom.elGUID;
        }

        /// <summary> Applica la trasformazione richiesta alla geometria</summary>
        public virtual void GeometryTransform(ArrayList trasfrules, double[][] maprif, CartesianTranformation3D maptrasf)
        {


        }

    }

    /// <summary>
    /// Keeps the source points in geompunti and writes transformed copies to trasfpunti, so the
    /// source geometry stays available.
    /// </summary>
    public class BrepSolid : SolidGeometry
    {
        //Punti della boundary representation di un solido
        //-Punti in coordinate relative per ogni boundary
        public double[][][][] geompunti;
        //-Punti in coordinate relative dopo le trasformazioni
        public double[][][][] trasfpunti;

        public BrepSolid(IFCStructElement iele, double[][][][] points)
            : base(iele)
        {
            geompunti = points;
            trasfpunti = null;
        }

        /// <summary>
        /// Each point goes through maprif if present, then maptrasf if present, then trasfrules.
        /// The result lands in a fresh 3-element array, and trasfpunti mirrors the nesting of
        /// geompunti.
        /// </summary>
        public override void GeometryTransform(ArrayList trasfrules, double[][] maprif, CartesianTranformation3D maptrasf)
        {
            double[] p;
            double[] outp = new double[3];

            // This class uses trasfpunti instead of globalrif as its done flag. A second call,
            // even with different arguments, keeps the first result.
            if (trasfpunti != null)
            {
                //Le trasformazioni sono giá state applicate
                return;
            }

            trasfpunti = new double[geompunti.Length][][][];
            for (int i = 0; i < geompunti.Length; i++)
            {
                trasfpunti[i] = new double[geompunti[i].Length][][];
                for (int j = 0; j < geompunti[i].Length; j++)
                {
                    trasfpunti[i][j] = new double[geompunti[i][j].Length][];
                    for (int k = 0; k < geompunti[i][j].Length; k++)
                    {
                        p = IFCin.P3D(geompunti[i][j][k]);
                        if (maprif != null)
                        {
                            // outp is a single buffer shared by all points, so its values are
                            // copied into p before maptrasf and trasfrules use it.
                            IFCin.Trasf3D(p, maprif, ref outp);
                            for (int l = 0; l < 3; l++)
                            {
                                p[l] = outp[l];
                            }
                        }
                        // Here maptrasf is applied even when maprif is null.
                        if (maptrasf != null)
                        {
                            maptrasf.Apply(ref p);
                        }
                        trasfpunti[i][j][k] = new double[3];
                        IFCin.Trasf3D(trasfrules, p, ref trasfpunti[i][j][k]);
                    }
                }
            }

        }
    }

    /// <summary>
    /// Extruded solid made of base polygon loops, a base centre, a local placement matrix and an
    /// extrusion vector. GeometryTransform overwrites all of them with project coordinates.
    /// </summary>
    public class SweptSolid : SolidGeometry
    {
        private ifcObj tipelestrutt; //Tipo elemento strutturale 
        public double[][][] contobase; //Poligono 2d base con 3o valore profonditá spessore 
        public double[] centrobase; //Centro del poligono base in 2D + elevazione localp[2]
        public double[][] matloc;  //Trasformazione dalle coordinate locali rispetto al suo centro alle coordinate globali del progetto
        public double[] delta; //Direzione di estrusione con dimensione con moltiplicata per lunghezza estrusione

        /// <summary>
        /// Each polyline point (x, y, w) is stored as {x, y, 0, w}. Indices 0 to 2 form a 3D point,
        /// and index 3 carries the third input value through unchanged.
        /// </summary>
        public SweptSolid(IFCStructElement iele, double[][][] polyline, double[] dirextr, double lung, double[][] axis)
            : base(iele)
        {
            tipelestrutt = iele.tipele;
            matloc = axis;
            //Trasferisce la polyline del contorno di base in un array di double
            contobase = new double[polyline.Length][][];
            // With no points at all, the ±1e20 sentinels average out and the centre becomes
            // (0,0,0).
            double[] min = {1e20,1e20};
            double[] max = { -1e20, -1e20 };
            for (int i = 0; i < polyline.Length; i++)
            {
                contobase[i] = new double[polyline[i].Length][];
                for (int j = 0; j < polyline[i].Length; j++)
                {
                    contobase[i][j] = new double[] { polyline[i][j][0], polyline[i][j][1], 0.0, polyline[i][j][2] };
                    //Calcolo il minimo e il massimo delle sole x,y non della z
                    for (int k = 0; k < 2; k++)
                    {
                        if (contobase[i][j][k] < min[k])
                        {
                            min[k] = contobase[i][j][k];
                        }
                        if (contobase[i][j][k] > max[k])
                        {
                            max[k] = contobase[i][j][k];
                        }
                    }

                }
            }
            // This is the centre of the x-y bounding box, not the centroid: points (0,0), (4,0)
            // and (4,2) give (2,1,0).
            centrobase = new double[] { 0.5 * (min[0] + max[0]), 0.5 * (min[1] + max[1]), 0.0 };


            // delta takes dirextr's length, but GeometryTransform reads delta[0..2], so at least
            // three components are needed. Example: direction (0,0,1) with lung 3 gives (0,0,3).
            int dim = dirextr.Length;
            delta = new double[dim];
            for (int i = 0; i < dim; i++)
            {
                //Dalla direzione unitaria del verso di estrusione ottiene il vettore di estrusione
                delta[i] = dirextr[i] * lung; //spostamento/estrusione
            }
        }

        /// <summary>
        /// The base points, the centre and delta each go through matloc, then maprif with maptrasf,
        /// then trasfrules. The data is overwritten in place, so a second pass would compound the
        /// transforms; globalrif, set at the end, blocks that.
        /// </summary>
        public override void GeometryTransform(ArrayList trasfrules, double[][] maprif, CartesianTranformation3D maptrasf)
        {
            if (globalrif )
            {
                return;
            }

            //Trasformazione da coordinate locali a coordinate globali
            double[] p = MyUtil.IniVett(3, 0.0);
            double[] outp = MyUtil.IniVett(3, 0.0);
            for (int j = 0; j < contobase.Length; j++) //2D  
            {
                for (int i = 0,l = contobase[j].Length; i < l; i++) //n punti per 2D
                {
                    for (int k = 0; k < 2; k++)
                    {
                        p[k] = contobase[j][i][k];
                    }
                    // The local z is forced to 0, so the base lies in matloc's z = 0 plane before
                    // it is transformed.
                    p[2] = 0.0;
                    IFCin.Trasf3D(p, matloc, ref outp);
                    for (int k = 0; k < 3; k++)
                    {
                        contobase[j][i][k] = outp[k];
                    }
                    //Poi applica eventuali trasformazioni del rif locale 
                    if (maprif != null)
                    {
                        for(int k = 0;k<3;k++)
                        {
                             p[k] = contobase[j][i][k];
                        }
                        IFCin.Trasf3D(p, maprif, ref outp);
                        // maptrasf is only reached inside the maprif branch, so it has no effect
                        // on this solid when maprif is null.
                        if (maptrasf != null)
                        {
                            maptrasf.Apply(ref outp);
                        }
                        for (int k = 0; k < 3; k++)
                        {
                            contobase[j][i][k] = outp[k];
                        }
                        // The fourth value is multiplied only when the x scale exceeds 1: scala[0]
                        // = 2 turns 0.01 into 0.02, while scales of 1 or less leave it unchanged.
                        if (maptrasf != null && maptrasf.scala[0] > 1.0) //Solo scala x  per aste barre d'armatura
                        {
                            contobase[j][i][3] *= maptrasf.scala[0];
                        }
                    }
                    //Poi quelle già applicate nel progetto da IFC
                    for (int k = 0; k < 3; k++)
                    {
                        p[k] = contobase[j][i][k];
                    }
                    IFCin.Trasf3D(trasfrules, p, ref outp);
                    for (int k = 0; k < 3; k++)
                    {
                        contobase[j][i][k] = outp[k];
                    }
                }
            }
            for (int j = 0; j < 2; j++)
            {
                p[j] = centrobase[j];
            }
            p[2] = 0.0;
            // p holds a copy of the centre so that Trasf3D reads from a different array than the
            // centrobase it writes to.
            IFCin.Trasf3D(p, matloc, ref centrobase);
            //Poi applica eventuali trasformazioni del rif locale
            if (maprif != null)
            {
                for (int k = 0; k < 3; k++)
                {
                    p[k] = centrobase[k];
                }
                // The centre gets the same chain as the base points but no fourth-value scaling.
                IFCin.Trasf3D(p, maprif, ref centrobase);
                if (maptrasf != null)
                {
                    maptrasf.Apply(ref centrobase);
                }
            }
            //Poi quelle già applicate nel progetto da IFC
            for (int k = 0; k < 3; k++)
            {
                p[k] = centrobase[k];
            }
            IFCin.Trasf3D(trasfrules, p, ref centrobase);

            //Trasformazione da coordinate locali a coordinate globali
            for (int k = 0; k < 3;k++ )
            {
                p[k] = delta[k];
            }
            // delta is a vector, so it goes through Trasfdir3D and ApplyToDir, and ApplyToDir adds
            // no origin.
            IFCin.Trasfdir3D(p, matloc, ref outp);
            for (int k = 0; k < 3;k++)
            {
                delta[k] = outp[k];
            }
            //Poi applica eventuali trasformazioni del rif locale
            if (maprif != null)
            {
                for (int k = 0; k < 3; k++)
                {
                    p[k] = delta[k];
                }
                IFCin.Trasfdir3D(p, maprif, ref outp);
                if (maptrasf != null)
                {
                    maptrasf.ApplyToDir(ref outp);
                }
                for (int k = 0; k < 3; k++)
                {
                    delta[k] = outp[k];
                }
            }
            //Poi quelle già applicate nel progetto da IFC
            for (int k = 0; k < 3; k++)
            {
                p[k] = delta[k];
            }
            IFCin.Trasfdir3D(trasfrules, p, ref delta);

            globalrif = true;
        }

    }

    /// <summary>
    /// Pairs a source solid with a matrix and a CartesianTranformation3D, the same kinds of values
    /// GeometryTransform takes as maprif and maptrasf. The constructor stores only references, so
    /// several MappedSolid objects can share one source solid.
    /// </summary>
    public class MappedSolid
    {
        public SolidGeometry solido; //Sorgente
        public double[][] rifloc;    //Trasformazione da sorgente a solido finale
        public CartesianTranformation3D cartrasf;

        public MappedSolid(SolidGeometry solele, CartesianTranformation3D ct, double[][] rif)
        {
            cartrasf = ct;
            solido = solele;
            rifloc = rif;
        }

    }
}
