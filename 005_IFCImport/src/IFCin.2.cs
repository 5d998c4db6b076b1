/*
 * Turns an IFC file into a structure model in two passes over the same file. ReadIfcObjs must run
 * first: it stores the path, empties every entity list, keeps the beam, column, member, slab and
 * wall records as IFCStructElement objects, and gives each the material named by the material
 * relations. AddIfcObjs then rereads the file into one list per geometric entity type, flags
 * openings hosted by imported elements, derives the length and angle factors from the unit
 * records, and expands each element to import into a solid. Each solid is handed to one IFCStrutt,
 * as a beam where possible and otherwise as geometry; Translated reports each outcome, and the
 * result is written to FileOut.
 */
using System;
using System.Collections;
using System.IO;
using System.Windows.Forms;
using Lui = MyUtils.MyStringUtil;
using MyUtils;
using TALVIVIK;

namespace IFCImport
{
    partial class IFCin
    {
        //directory
        public ArrayList IfcStructElements;//Travi colonne etc.
        /// <summary>
        /// The unit lists hold unit records read by AddIfcObjs; they serve only to derive lenmolt
        /// and anglemolt.
        /// </summary>
        private ArrayList IfcMeasUnits;
        private ArrayList IfcDimExps; // Dimensional exponents;
        private ArrayList IfcConvBaseUnits;
        /// <summary>
        /// Filled by ReadIfcObjs. This same list object is handed to IFCStructElement.SetMat in the
        /// constructor.
        /// </summary>
        private ArrayList IfcMaterials;
        //directory secondaria
        private ArrayList IfcPnts;
        private ArrayList IfcPolylines;
        private ArrayList IfcProdDefShapes;
        private ArrayList IfcShapeRepresentations;
        private ArrayList IfcAxis2Rif3Ds;
        private ArrayList IfcAxis2Rif2Ds;
        private ArrayList IfcExtrSolids;
        /// <summary>
        /// Holds every profile kind the reader knows (arbitrary, with voids, derived, composite and
        /// parametric), so each profile lookup searches this one list and ExpandProfile tells the
        /// kinds apart by type.
        /// </summary>
        private ArrayList IfcClosedProfiles;
        private ArrayList IfcLocalPlacements;
        private ArrayList IfcDirections;
        //
        private ArrayList IfcRelVoids;
        private ArrayList IfcFacetedBreps;
        private ArrayList IfcClosedShells;
        private ArrayList IfcFaces;
        private ArrayList IfcFaceBounds;
        private ArrayList IfcPolyLoops;
        //mappa
        private ArrayList IfcMappedItems;
        private ArrayList IfcRepMaps;
        /// <summary>
        /// Holds uniform and non-uniform 3D operators alike.
        /// </summary>
        private ArrayList IfcCartTransf3D;
        private ArrayList IfcCartTransf2D;
        private ArrayList IfcCompoCurvs;
        private ArrayList IfcCompoSegms;
        private ArrayList IfcTrimmCurvs;
        private ArrayList IfcBaseCurvs;
        private ArrayList IfcBooleanClipps;
        /// <summary>
        /// Length factor. AddIfcObjs resets it to 1 and then takes it from the assigned units,
        /// before any solid is expanded.
        /// </summary>
        private double lenmolt;
        /// <summary>
        /// Angle factor, set the same way. FillPntsArc reads this field directly rather than a
        /// parameter, so it must be set before composite curves with arcs are expanded.
        /// </summary>
        private double anglemolt;
               
        #region gestione eventi
        public delegate void TranslationEventHandler(object sender, TranslationEventArgs e);
        /// <summary>
        /// Raised by AddIfcObjs at most once per element in IfcStructElements: "asta" when a beam
        /// was made, "wireframe" when geometry was added, and a single space when nothing was
        /// translated. An element whose placement chain cannot be built raises none.
        /// </summary>
        public event TranslationEventHandler Translated;

        /// <summary>
        /// Copying the delegate is not needed here, because the null test and the call run on the
        /// same field in one thread of use.
        /// </summary>
        protected virtual void OnTranslated(TranslationEventArgs e)
        {
            if (Translated != null)
                Translated(this, e);
        }
        #endregion
        
        /// <summary>
        /// Every list is created once. Clear empties lists in place and never replaces them, so the
        /// IfcMaterials object passed to IFCStructElement.SetMat here is the one ReadIfcObjs fills
        /// later.
        /// </summary>
        public IFCin()
        {
            IfcStructElements = new ArrayList();
            IfcMeasUnits = new ArrayList();
            IfcDimExps = new ArrayList();
            IfcConvBaseUnits = new ArrayList();
            IfcMaterials = new ArrayList();
            IfcPnts = new ArrayList();
            IfcPolylines = new ArrayList();
            IfcProdDefShapes = new ArrayList();
            IfcShapeRepresentations = new ArrayList();
            IfcAxis2Rif3Ds = new ArrayList();
            IfcAxis2Rif2Ds = new ArrayList();
            IfcExtrSolids = new ArrayList();
            IfcClosedProfiles = new ArrayList();
            IfcLocalPlacements = new ArrayList();
            IfcDirections = new ArrayList();
            IfcRelVoids = new ArrayList();
            IfcFacetedBreps = new ArrayList();
            IfcClosedShells = new ArrayList();
            IfcFaces = new ArrayList();
            IfcFaceBounds = new ArrayList();
            IfcPolyLoops = new ArrayList();
            IfcMappedItems = new ArrayList();
            IfcRepMaps = new ArrayList();
            IfcCartTransf3D = new ArrayList();
            IfcCartTransf2D = new ArrayList();
            IfcCompoCurvs = new ArrayList();
            IfcCompoSegms = new ArrayList();
            IfcTrimmCurvs = new ArrayList();
            IfcBaseCurvs = new ArrayList();
            IfcBooleanClipps = new ArrayList();
            IFCStructElement.SetMat(IfcMaterials);
        }
        
        #region lettura design
        /// <summary>
        /// The length and angle factors and IFCFile are not reset here.
        /// </summary>
        private void Clear()
        {
            IfcStructElements.Clear();
            IfcMeasUnits.Clear();
            IfcDimExps.Clear();
            IfcConvBaseUnits.Clear();
            IfcMaterials.Clear();
            IfcPnts.Clear();
            IfcPolylines.Clear();
            IfcProdDefShapes.Clear();
            IfcShapeRepresentations.Clear();
            IfcAxis2Rif3Ds.Clear();
            IfcAxis2Rif2Ds.Clear();
            IfcExtrSolids.Clear();
            IfcClosedProfiles.Clear();
            IfcLocalPlacements.Clear();
            IfcDirections.Clear();
            IfcRelVoids.Clear();
            IfcFacetedBreps.Clear();
            IfcClosedShells.Clear();
            IfcFaces.Clear();
            IfcFaceBounds.Clear();
            IfcPolyLoops.Clear();
            IfcMappedItems.Clear();
            IfcRepMaps.Clear();
            IfcCartTransf3D.Clear();
            IfcCartTransf2D.Clear();
            IfcCompoCurvs.Clear();
            IfcCompoSegms.Clear();
            IfcTrimmCurvs.Clear();
            IfcBaseCurvs.Clear();
            IfcBooleanClipps.Clear();
        }

        /// <summary>
        /// Linear search returning the first entity with the OID, or null. Lookups sit inside
        /// nested loops, so expansion time grows with list sizes. The foreach casts each item to
        /// IfcInEntity.
        /// </summary>
        private IfcInEntity FindInArray(int searchOID, ArrayList elenco)
        {
            foreach (IfcInEntity ele in elenco)
            {
                if (ele.OID == searchOID)
                {
                    return ele;
                }
            }
            return null;
        }
        /// <summary>
        /// Maps point OIDs, in order, to their points' Coords arrays; a single missing OID makes
        /// the whole result null. No copy of the coordinates is made in this method.
        /// </summary>
        private double[][] Pnts(int[] POIDs)
        {
            int ni = POIDs.Length;
            double[][] pp = new double[ni][];
            for (int i = 0; i < ni; i++)
            {
                IfcInEntity ele = FindInArray(POIDs[i], IfcPnts);
                if (ele == null) return null;
                IfcCartesianPoint pnt = (IfcCartesianPoint)ele;
                pp[i] = pnt.Coords;
            }
            return pp;
        }
        /// <summary>
        /// Builds a 2D frame as [origin, x axis, y axis]. An unset origin (OriOID -1) is (0,0), and
        /// an unset x axis is (1,0). y is x turned a quarter turn counterclockwise, (-x[1], x[0]),
        /// so x = (3,4) gives y = (-4,3) before both go through MyGeomUtil.Normalizza. Returns null
        /// when the point or direction is missing from its list or is not 2D.
        /// </summary>
        private double[][] TrasfRif2D(IfcAxis2Placement2D sysrif2D)
        {
            double[][] myloc = null;
            double[] pori = null;
            double[] locx = null;
            IfcInEntity ele;
            if (sysrif2D.OriOID == -1)
            {
                pori = MyUtil.IniVett(2, 0);
            }
            else
            {
                ele = FindInArray(sysrif2D.OriOID, IfcPnts);
                if (ele != null)
                {
                    IfcCartesianPoint pnt = (IfcCartesianPoint)ele;
                    if (pnt.Dimspace() == 2)
                    {
                        pori = new double[2];
                        pnt.Copy(ref pori);
                    }
                }
            }
            if (sysrif2D.XlocOID == -1)
            {
                locx = MyUtil.IniVett(2, 0);
                locx[0] = 1;
            }
            else
            {
                ele = FindInArray(sysrif2D.XlocOID, IfcDirections);
                if (ele != null)
                {
                    IfcDirection dir = (IfcDirection)ele;
                    if (dir.Dimspace() == 2)
                    {
                        locx = new double[2];
                        dir.Copy(ref locx);
                    }
                }
            }
            if ((pori != null) && (locx != null))
            {
                double[] locy = new double[2];
                locy[0] = -locx[1];
                locy[1] = locx[0];
                MyGeomUtil.Normalizza(ref locy);
                MyGeomUtil.Normalizza(ref locx);
                myloc = new double[3][];
                myloc[0] = pori;
                myloc[1] = locx;
                myloc[2] = locy;
            }
            return myloc;
        }
        /// <summary>
        /// Builds a 3D frame as [origin, x, y, z]. Unset OIDs default to origin (0,0,0), x (1,0,0)
        /// and z (0,0,1). Returns null when a referenced point or direction is missing or is not
        /// 3D.
        /// </summary>
        private double[][] TrasfRif3D(IfcAxis2Placement3D sysrif3D)
        {
            double[][] myloc = null;
            double[] pori = null;
            double[] locx = null;
            double[] locz = null;
            IfcInEntity ele;
            if (sysrif3D.OriOID == -1)
            {
                pori = MyUtil.IniVett(3, 0);
            }
            else
            {
                ele = FindInArray(sysrif3D.OriOID, IfcPnts);
                if (ele != null)
                {
                    IfcCartesianPoint pnt = (IfcCartesianPoint)ele;
                    if (pnt.Dimspace() == 3)
                    {
                        pori = new double[3];
                        pnt.Copy(ref pori);
                    }
                }
            }
            if (sysrif3D.ZlocOID == -1)
            {
                locz = MyUtil.IniVett(3, 0);
                locz[2] = 1;
            }
            else
            {
                ele = FindInArray(sysrif3D.ZlocOID, IfcDirections);
                if (ele != null)
                {
                    IfcDirection dir = (IfcDirection)ele;
                    if (dir.Dimspace() == 3)
                    {
                        locz = new double[3];
                        dir.Copy(ref locz);
                        MyGeomUtil.Normalizza(ref locz);
                    }
                }
            }
            if (sysrif3D.XlocOID == -1)
            {
                locx = MyUtil.IniVett(3, 0);
                locx[0] = 1;
            }
            else
            {
                ele = FindInArray(sysrif3D.XlocOID, IfcDirections);
                if (ele != null)
                {
                    IfcDirection dir = (IfcDirection)ele;
                    if (dir.Dimspace() == 3)
                    {
                        locx = new double[3];
                        dir.Copy(ref locx);
                    }
                }
            }
            // y comes from MyGeomUtil.ProdVett of z and the given x, and only then is x rebuilt
            // from y and z. The stored x is therefore derived from the axes, not kept as given,
            // and swapping the two calls would lose the given x.
            if ((pori != null) && (locz != null) && (locx != null))
            {
                double[] locy = new double[3];
                MyGeomUtil.ProdVett(locz, locx, ref locy);
                MyGeomUtil.Normalizza(ref locy);
                MyGeomUtil.ProdVett(locy, locz, ref locx);
                MyGeomUtil.Normalizza(ref locx);
                myloc = new double[4][];
                myloc[0] = pori;
                myloc[1] = locx;
                myloc[2] = locy;
                myloc[3] = locz;
            }
            return myloc;
        }
        /// <summary>
        /// Collects the frames of a placement chain into TrasfRule: the element's own placement
        /// first, then each placement it is relative to, until a RelToOID that is not positive.
        /// Trasf3D(ArrayList, ...) applies the frames in this order, carrying a point from local to
        /// outer coordinates. Returns false when any placement in the chain or its axis placement
        /// is missing, or when the first frame cannot be built.
        /// </summary>
        private bool RifTrasf3D(int locplacOID, ref ArrayList TrasfRule)
        {
            int RelToOID = -1; 
            TrasfRule.Clear();
            IfcInEntity pele = FindInArray(locplacOID, IfcLocalPlacements);
            if (pele == null) return false;
            IfcLocalPlacement LocPla = (IfcLocalPlacement)pele;
            RelToOID = LocPla.RelToOID;
            pele = FindInArray(LocPla.AxisOID, IfcAxis2Rif3Ds);
            if (pele == null) return false;
            double[][] subt = TrasfRif3D((IfcAxis2Placement3D)pele);
            if (subt == null) return false;
            TrasfRule.Add(subt);
            // For #10 placed relative to #20, which is relative to nothing, the list ends as
            // [frame of #10's axis, frame of #20's axis].
            while (RelToOID> 0)
            {
                pele = FindInArray(RelToOID, IfcLocalPlacements);
                if (pele == null) return false;
                LocPla = (IfcLocalPlacement)pele;
                RelToOID = LocPla.RelToOID;
                pele = FindInArray(LocPla.AxisOID, IfcAxis2Rif3Ds);
                if (pele == null) return false;
                subt = TrasfRif3D((IfcAxis2Placement3D)pele);
                TrasfRule.Add(subt);
            } 
            return true;
        }
              
        #region trasformazioni elementari
        /// <summary>
        /// Punto 2D
        /// le Paralleli del rif sono le stesse, 
        /// la perpendicolare è ortonormalizzata
        /// rotazione service
        /// </summary>
        /// <param name="pin"></param>
        /// <param name="rifloc"></param>
        /// <param name="pout"></param>
        public static void Trasf2D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            // pout = origin + pin[0]*x + pin[1]*y, with rifloc laid out as TrasfRif2D builds it.
            // Origin (1,2), x (0,1), y (-1,0) and pin (3,0) give (1,5). pout must already have two
            // slots.
            for (int i = 0; i < 2; i++)
            {
                pout[i] = rifloc[0][i]
                    + rifloc[1][i] * pin[0]
                    + rifloc[2][i] * pin[1];
            }
        }
        /// <summary>
        /// Same mapping without the origin, for directions: only the frame's axes act on the
        /// vector.
        /// </summary>
        public static void Trasfdir2D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            for (int i = 0; i < 2; i++)
            {
                pout[i] = rifloc[1][i] * pin[0]
                          + rifloc[2][i] * pin[1];
            }
        }
        /// <summary>
        /// Funzione d'uso per disegnare le sezioni 
        /// in base riferita al suo inserimento, 
        /// rifloc[0] è l'origine 
        /// </summary>
        /// <param name="rifloc"></param>
        /// <param name="contosez"></param>
        public static void Pos2DSez(double[][] rifloc, ref double[][][] contosez)
        {
            double[] pin = new double[2];
            double[] pout = new double[2];
            int ir, ic, i;
            // Every point of every contour is rewritten in place. Only the first two coordinates
            // change; a third is left as it was.
            for (ir = 0; ir < contosez.Length; ir++)
            {
                for (ic = 0; ic < contosez[ir].Length; ic++)
                {
                    for (i = 0; i < 2; i++) pin[i] = contosez[ir][ic][i];
                    Trasf2D(pin, rifloc, ref pout);
                    for (i = 0; i < 2; i++) contosez[ir][ic][i] = pout[i];
                }
            }
        }
        /// <summary>
        /// Returns a new 3-slot array: a 2D point gets z = 0, and a 3D point is copied unchanged.
        /// </summary>
        public static double[] P3D(double[] pin)
        {
            double[] pout = new double[3];
            pout[2] = 0;
            for (int i = 0; i < pin.Length; i++) pout[i] = pin[i];
            return pout;
        }
        /// <summary>
        /// punto 3D
        /// le Paralleli del rif sono le stesse, 
        /// la perpendicolare è ortonormalizzata 
        /// rotazione service
        /// </summary>
        /// <param name="pin"></param>
        /// <param name="rifloc"></param>
        /// <param name="pout"></param>
        public static void Trasf3D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            // pout = origin + pin[0]*x + pin[1]*y + pin[2]*z. With origin (0,0,5) and the unit
            // axes, (1,2,3) goes to (1,2,8).
            for (int i = 0; i < 3; i++)
            {
                pout[i] = rifloc[0][i]
                    + rifloc[1][i] * pin[0]
                    + rifloc[2][i] * pin[1]
                    + rifloc[3][i] * pin[2];
            }
        }
        /// <summary>
        /// Applies the frames of TrasfList in list order, feeding each result back as the next
        /// input. pin is overwritten by the intermediate results, so the caller's array ends equal
        /// to pout. With an empty list, pout is never written.
        /// </summary>
        public static void Trasf3D(ArrayList TrasfList, double[] pin, ref double[] pout)
        {
            int i;
            foreach (double[][] rif in TrasfList)
            {
                for (i = 0; i < 3; i++)
                {
                    pout[i] = rif[0][i]
                     + rif[1][i] * pin[0]
                     + rif[2][i] * pin[1]
                     + rif[3][i] * pin[2];
                }
                for (i = 0; i < 3; i++) pin[i] = pout[i];
            }
        }
        /// <summary>
        /// Direction form of Trasf3D: the origin rifloc[0] is not added.
        /// </summary>
        public static void Trasfdir3D(double[] pin, double[][] rifloc, ref double[] pout)
        {
            for (int i = 0; i < 3; i++)
            {
                pout[i] = rifloc[1][i] * pin[0]
                          + rifloc[2][i] * pin[1]
                          + rifloc[3][i] * pin[2];
            }
        }
        /// <summary>
        /// List form for directions, with the same in-place update of pin as the point form.
        /// </summary>
        public static void Trasfdir3D(ArrayList TrasfList, double[] pin, ref double[] pout)
        {
            int i;
            foreach (double[][] rif in TrasfList)
            {
                for (i = 0; i < 3; i++)
                {
                    pout[i] = rif[1][i] * pin[0]
                         + rif[2][i] * pin[1]
                         + rif[3][i] * pin[2];
                }
                for (i = 0; i < 3; i++) pin[i] = pout[i];
            }
        }
        #endregion

        #region espansione di definizione in dati aggiuntivi
        /// <summary>
        /// espande un vettore di oggetti in coordinate degli indirizzi dati
        /// </summary>
        /// <param name="PntOIDs"></param>
        /// <param name="linea"></param>
        /// <returns></returns>
        private bool FillPntsVett(int[] PntOIDs, ref double[][] linea)
        {
            int nip = PntOIDs.Length;
            linea = new double[nip][];
            int dim;
            IfcInEntity ele;
            // Each point gets a new array sized by its own dimension, so one result may mix 2D and
            // 3D points. linea is reset to null when an OID is missing.
            for (int i = 0; i < nip; i++)
            {
                ele = FindInArray(PntOIDs[i], IfcPnts);
                if (ele == null)
                {
                    linea = null;
                    return false;
                }
                IfcCartesianPoint pnt = (IfcCartesianPoint)ele;
                dim = pnt.Dimspace();
                linea[i] = new double[dim];
                pnt.Copy(ref linea[i]);
            }
            return true;
        }
        /// <summary>
        /// Samples a parameter-trimmed arc of a circle into points placed by the circle's frame.
        /// RifOID is looked up first among 2D placements, then among 3D ones, and the list where it
        /// is found decides whether the points have two or three coordinates. Neither found, or
        /// trimming not by parameter, returns false. t1 and t2 are scaled by the anglemolt field.
        /// </summary>
        private bool FillPntsArc(IfcTrimmedCurve selarco, IfcCircle cerchio, ref double[][] segms)
        {
            double raggio = cerchio.Raggio;
            int dims = 0;
            double[][] rifloc = null;
            IfcInEntity ele = FindInArray(cerchio.RifOID, IfcAxis2Rif2Ds);
            if (ele != null)
            {
                dims = 2;
                IfcAxis2Placement2D sysrif2D = (IfcAxis2Placement2D)ele;
                rifloc = TrasfRif2D(sysrif2D);
            }
            else
            {
                ele = FindInArray(cerchio.RifOID, IfcAxis2Rif3Ds);
                if (ele != null)
                {
                    dims = 3;
                    IfcAxis2Placement3D sysrif3D = (IfcAxis2Placement3D)ele;
                    rifloc = TrasfRif3D(sysrif3D);
                }
            }
            if (dims == 0) return false;
            // Steps are at most π/10 wide: nsub is the span divided by π/10, truncated, plus one.
            // With anglemolt π/180, t1 = 0 and t2 = 100, the span is 1.745 rad, nsub is 6, decang
            // is about 0.291, and seven points are made.
            double decangdef = (Math.PI / 10);
            int nsub = 0;
            if (!selarco.IsParameter) return false;
            double ang1 = anglemolt * selarco.t1;
            double ang2 = anglemolt * selarco.t2;
            // Counterclockwise arcs run from ang1 up to ang2, with 2π added to ang2 when it is
            // smaller. Clockwise arcs add 2π to ang1 instead, which makes decang negative so the
            // points run downward.
            if (selarco.counterclockwise)
            {
                if (ang2 < ang1) ang2 += 2 * Math.PI;
                nsub = (int)((ang2 - ang1) / decangdef) + 1;
            }
            else
            {
                if (ang1 < ang2) ang1 += 2 * Math.PI;
                nsub = (int)((ang1 - ang2) / decangdef) + 1;
            }
            double decang = (ang2 - ang1) / nsub;
            segms = new double[nsub + 1][];
            double[] pout = new double[dims];
            for (int i = 0; i <= nsub; i++)
            {
                segms[i] = new double[dims];
                // Each point is made about the centre in the circle's own plane, then moved by the
                // frame. In 3D its third coordinate is 0 before Trasf3D.
                segms[i][0] = raggio * Math.Cos(ang1 + (i * decang));
                segms[i][1] = raggio * Math.Sin(ang1 + (i * decang));
                if (dims == 3)
                {
                    segms[i][2] = 0;
                    Trasf3D(segms[i], rifloc, ref pout);
                }
                else
                {
                    Trasf2D(segms[i], rifloc, ref pout);
                }
                for (int j = 0; j < dims; j++)
                    segms[i][j] = pout[j];
            }
            return true;
        }
        /// <summary>
        /// Appends a piece's points, in order when samesense is true and reversed otherwise. The
        /// first point taken is dropped when it lies within toll of the last stored point, so a
        /// joint shared by two pieces is kept once: a last point (1,0) followed by a piece
        /// (1,0),(2,0) adds only (2,0). Nothing is dropped while the list is empty. The point
        /// arrays themselves are added, not copies.
        /// </summary>
        private void AddToCompoCurve(ref ArrayList GiaPunti, double[][] nuopunti,
                                          double toll, bool samesense)
        {
            int i;
            if (samesense)
            {
                i = 0;
                if ((GiaPunti.Count > 0))
                {
                    double[] puntotemp = (double[])GiaPunti[GiaPunti.Count - 1];
                    if (MyGeomUtil.Distanza(puntotemp, nuopunti[i]) > toll)
                    {
                        GiaPunti.Add(nuopunti[i]);
                    }
                    i++;
                }
                while (i < nuopunti.Length)
                {
                    GiaPunti.Add(nuopunti[i]);
                    i++;
                }
            }
            else
            {
                i = nuopunti.Length - 1;
                if ((GiaPunti.Count > 0))
                {
                    double[] puntotemp = (double[])GiaPunti[GiaPunti.Count - 1];
                    if (MyGeomUtil.Distanza(puntotemp, nuopunti[i]) > toll)
                    {
                        GiaPunti.Add(nuopunti[i]);
                    }
                    i--;
                }
                while (i >= 0)
                {
                    GiaPunti.Add(nuopunti[i]);
                    i--;
                }
            }
        }
        /// <summary>
        /// Joins a composite curve's segments into one point list. A segment's curve is taken as a
        /// polyline if its OID is among the polylines, otherwise as a trimmed curve whose base must
        /// be a circle. A segment OID not found among segments, or a trimmed curve over a base
        /// curve other than a circle, adds nothing. A missing trimmed or base curve, or a polyline
        /// or arc that cannot be filled, fails the whole curve.
        /// </summary>
        private bool ExpandCompositeCurve(int[] SegmOIDs, ref double[][] conto, double toll)
        {
            ArrayList tempconto = new ArrayList();
            IfcInEntity ele = null;
            for (int i = 0; i < SegmOIDs.Length; i++)
            {
                ele = FindInArray(SegmOIDs[i], IfcCompoSegms);
                if (ele != null)
                {
                    IfcCompositeCurveSegment segm = (IfcCompositeCurveSegment)ele;
                    ele = FindInArray(segm.TrattoOID, IfcPolylines);
                    if (ele != null)
                    {
                        IfcPolyline lin = (IfcPolyline)ele;
                        double[][] linea = null;
                        if (!FillPntsVett(lin.PntOIDs, ref linea)) return false;
                        AddToCompoCurve(ref tempconto, linea, toll, segm.samesense);
                    }
                    else
                    {
                        ele = FindInArray(segm.TrattoOID, IfcTrimmCurvs);
                        if (ele == null) return false;
                        IfcTrimmedCurve selarco = (IfcTrimmedCurve)ele;
                        ele = FindInArray(selarco.curvOID, IfcBaseCurvs);
                        if (ele == null) return false;
                        if (ele is IfcCircle)
                        {
                            double[][] arco = null;
                            if (!FillPntsArc(selarco, (IfcCircle)ele, ref arco)) return false;
                            AddToCompoCurve(ref tempconto, arco, toll, segm.samesense);
                        }
                    }
                }
            }
            // The joined points are copied into fresh arrays for conto; an empty segment list
            // gives an empty conto and true.
            conto = new double[tempconto.Count][];
            for (int i = 0; i < tempconto.Count; i++)
            {
                double[] temp = (double[])tempconto[i];
                conto[i] = new double[temp.Length];
                for (int j = 0; j < temp.Length; j++)
                {
                    conto[i][j] = temp[j];
                }
            }
            return true;
        }
        /// <summary>
        /// Builds [origin, axis1, axis2, axis3] for a 3D operator. An unset origin is (0,0,0) and
        /// an unset axis is the unit vector on its index, so an operator with everything unset
        /// gives the identity frame. A missing operator, point or direction returns null.
        /// </summary>
        private CartesianTranformation3D ExpandCartesianTransformation3D(int trasfOID)
        {
            IfcInEntity ele = FindInArray(trasfOID, IfcCartTransf3D);
            if (ele == null) return null;
            IfcCartesianTransformationOperator3D ctrasf3D = (IfcCartesianTransformationOperator3D)ele;
            double[][] trasfrul = new double[4][];
            if (ctrasf3D.OriOID == -1)
            {
                trasfrul[0] = new double[3];
            }
            else
            {
                ele = FindInArray(ctrasf3D.OriOID, IfcPnts);
                if (ele == null) return null;
                IfcCartesianPoint pnt = (IfcCartesianPoint)ele;
                if (pnt.Dimspace() == 3)
                {
                    trasfrul[0] = new double[3];
                    pnt.Copy(ref trasfrul[0]);
                }
            }
            // For an unset axis i, slot i of a fresh zero array is set to 1: an unset second axis
            // gives (0,1,0).
            for (int i = 0; i < 3; i++)
            {
                if (ctrasf3D.AxOID[i] == -1)
                {
                    trasfrul[i + 1] = new double[3];
                    trasfrul[i + 1][i] = 1;
                }
                else
                {
                    ele = FindInArray(ctrasf3D.AxOID[i], IfcDirections);
                    if (ele == null) return null;
                    IfcDirection dir = (IfcDirection)ele;
                    if (dir.Dimspace() == 3)
                    {
                        trasfrul[i + 1] = new double[3];
                        dir.Copy(ref trasfrul[i + 1]);
                    }
                }
            }
            // The non-uniform operator carries a scale for each axis.
            if (ctrasf3D is IfcCartesianTransformationOperator3DNonUniform)
            {
                IfcCartesianTransformationOperator3DNonUniform nonuni = (IfcCartesianTransformationOperator3DNonUniform)ctrasf3D;
                return new CartesianTranformation3D(trasfrul, nonuni.scalefact, nonuni.scala2, nonuni.scala3);
            }
            return new CartesianTranformation3D(trasfrul, ctrasf3D.scalefact);
        }
        /// <summary>
        /// The 2D counterpart, giving [origin, axis1, axis2] with a single scale; ExpandProfile
        /// uses it for derived profiles.
        /// </summary>
        private CartesianTranformation2D ExpandCartesianTransformation2D(int trasfOID)
        {
            IfcInEntity ele = FindInArray(trasfOID, IfcCartTransf2D);
            if (ele == null) return null;
            IfcCartesianTransformationOperator2D ctrasf2D = (IfcCartesianTransformationOperator2D)ele;
            double[][] trasfrul = new double[3][];
            if (ctrasf2D.OriOID == -1)
            {
                trasfrul[0] = new double[2];
            }
            else
            {
                ele = FindInArray(ctrasf2D.OriOID, IfcPnts);
                if (ele == null) return null;
                IfcCartesianPoint pnt = (IfcCartesianPoint)ele;
                if (pnt.Dimspace() == 2)
                {
                    trasfrul[0] = new double[2];
                    pnt.Copy(ref trasfrul[0]);
                }
            }
            for (int i = 0; i < 2; i++)
            {
                if (ctrasf2D.AxOID[i] == -1)
                {
                    trasfrul[i + 1] = new double[2];
                    trasfrul[i + 1][i] = 1;
                }
                else
                {
                    ele = FindInArray(ctrasf2D.AxOID[i], IfcDirections);
                    if (ele == null) return null;
                    IfcDirection dir = (IfcDirection)ele;
                    if (dir.Dimspace() == 2)
                    {
                        trasfrul[i + 1] = new double[2];
                        dir.Copy(ref trasfrul[i + 1]);
                    }
                }
            }
            return new CartesianTranformation2D(trasfrul, ctrasf2D.scalefact);
        }

        /// <summary>
        /// Resolves a boolean clipping result to a single solid, and only for differences. No
        /// boolean operation is computed here: the first operand that expands is returned as it is.
        /// The order tried is swept solid, then BRep, then a nested clipping result, with the first
        /// operand before the second at each stage. Returns null when no operand expands.
        /// </summary>
        private SolidGeometry ExpandClippedSolid(IFCStructElement iele, int descriOID, double moltlen, double moltang)
        {
            SolidGeometry solido = null;
            
            
            IfcInEntity ele = FindInArray(descriOID, IfcBooleanClipps);
            if (ele == null) return null;
            IfcBooleanClippingResult ComplexAdd = (IfcBooleanClippingResult)ele;
            if (ComplexAdd.Tipo != boolean_op.differenza) return null;
            solido = ExpandSweptSolid(iele, ComplexAdd.FirstSolid, moltlen, moltang);
            if (solido != null) return solido;
            solido = ExpandSweptSolid(iele, ComplexAdd.SecondSolid, moltlen, moltang);
            if (solido != null) return solido;

            solido = ExpandBrepSolid(iele, ComplexAdd.FirstSolid);
            if (solido != null) return solido;
            solido = ExpandBrepSolid(iele, ComplexAdd.SecondSolid);
            if (solido != null) return solido;

            solido = ExpandClippedSolid(iele, ComplexAdd.FirstSolid, moltlen, moltang);
            if (solido != null) return solido;
            solido = ExpandClippedSolid(iele, ComplexAdd.SecondSolid, moltlen, moltang);
            return solido;
        }
        /// <summary>
        /// Expands a mapped item into a MappedSolid holding the solid, the item's 3D transformation
        /// and the frame of the map's origin. The solid is chosen by the shape representation's
        /// TipoSolido. For any other kind, or a failed expansion, solido is null inside a non-null
        /// MappedSolid, so callers must test content.solido. Returns null when the item,
        /// transformation, map, map placement or shape representation is missing.
        /// </summary>
        private MappedSolid ExpandMappedSolid(IFCStructElement iele, int descriOID, double moltlen, double moltang)
        {
            IfcInEntity ele;
            SolidGeometry solido = null;
            ele = FindInArray(descriOID, IfcMappedItems);
            if (ele != null)
            {
                IfcMappedItem mapred = (IfcMappedItem)ele;
                CartesianTranformation3D trasf = ExpandCartesianTransformation3D(mapred.TrasfOID);
                if (trasf == null) return null;
                ele = FindInArray(mapred.MapOID, IfcRepMaps);
                if (ele != null)
                {
                    IfcRepresentationMap rmap = (IfcRepresentationMap)ele;
                    ele = FindInArray(rmap.AxisOID, IfcAxis2Rif3Ds);
                    if (ele == null) return null;
                    IfcAxis2Placement3D sysrif3d = (IfcAxis2Placement3D)ele;
                    double[][] rifloc = TrasfRif3D(sysrif3d);
                    ele = FindInArray(rmap.ShapeOID, IfcShapeRepresentations);
                    if (ele == null) return null;
                    IfcShapeRepresentation rep = (IfcShapeRepresentation)ele;
                    if (rep.TipoSolido() == tiposolido.SweptSolid)
                    {
                        solido = ExpandSweptSolid(iele, rep.DescriShape(), moltlen, moltang);
                    }
                    else if (rep.TipoSolido() == tiposolido.BRep)
                    {
                        solido = ExpandBrepSolid(iele, rep.DescriShape());
                    }
                    else if (rep.TipoSolido() == tiposolido.Clipping)
                    {
                        solido = ExpandClippedSolid(iele, rep.DescriShape(), moltlen, moltang);
                    }
                    return new MappedSolid(solido, trasf, rifloc);
                }
            }
            return null;
        }
        /// <summary>
        /// Builds a faceted BRep as facce[face][bound][point] = coordinates, following shell,
        /// faces, bounds and poly loops down to points. Bounds keep the face's list order, with no
        /// distinction between outer and inner. Any missing link returns null; no partial result is
        /// returned.
        /// </summary>
        private BrepSolid ExpandBrepSolid(IFCStructElement iele, int descriOID)
        {
            IfcInEntity ele = FindInArray(descriOID, IfcFacetedBreps);
            if (ele == null) return null;
            IfcFacetedBrep Brepel = (IfcFacetedBrep)ele;
            ele = FindInArray(Brepel.closedshellOID, IfcClosedShells);
            if (ele == null) return null;
            IfcClosedShell shell = (IfcClosedShell)ele;
            int nf = shell.facceOIDs.Length;
            double[][][][] facce = new double[nf][][][];
            for (int i = 0; i < nf; i++)
            {
                ele = FindInArray(shell.facceOIDs[i], IfcFaces);
                if (ele == null) return null;
                IfcFace facc = (IfcFace)ele;
                int nfb = facc.fboundOIDs.Length;
                facce[i] = new double[nfb][][];
                for (int j = 0; j < nfb; j++)
                {
                    ele = FindInArray(facc.fboundOIDs[j], IfcFaceBounds);
                    if (ele == null) return null;
                    IfcFaceBound fbound = (IfcFaceBound)ele;
                    ele = FindInArray(fbound.loopOID, IfcPolyLoops);
                    if (ele == null) return null;
                    IfcPolyLoop pighe = (IfcPolyLoop)ele;
                    
                    facce[i][j] = Pnts(pighe.pntOIDs);
                    if (facce[i][j] == null) return null;
                }
            }
            return new BrepSolid(iele, facce);
        }
        /// <summary>
        /// Lifts a 2D polyline to 3D with z = 0. Only the first point is tested, and a first point
        /// that is not 2D returns false.
        /// </summary>
        private bool Polyline3D(double[][] linea2D, ref double[][] linea3D)
        {
            if (linea2D[0].Length != 2) return false;
            linea3D = new double[linea2D.Length][];
            for (int i = 0; i < linea2D.Length; i++)
            {
                linea3D[i] = P3D(linea2D[i]);
            }
            return true;
        }
        /// <summary>
        /// Turns a profile into contoprof, an array of closed contours, each an array of points.
        /// Arbitrary kinds give 3D points with z = 0. Parametric kinds use the contours from
        /// CreaContoSezXY, placed by their 2D position. Derived kinds expand their parent and apply
        /// their 2D operator, and composite kinds concatenate their parts' contours. Returns false
        /// on a missing reference or an unknown profile type.
        /// </summary>
        private bool ExpandProfile(IfcProfileDef profilo, double moltlen, double moltang,
                                   ref double[][][] contoprof)
        {
            IfcInEntity ele;
            // A single outer curve: a polyline if its OID is among the polylines, otherwise a
            // composite curve joined with tolerance Sezione.toll; neither found returns false.
            if (profilo is IfcArbitraryClosedProfileDef)
            {
                IfcArbitraryClosedProfileDef arbit = (IfcArbitraryClosedProfileDef)profilo;
                ele = FindInArray(arbit.CurvaOID, IfcPolylines);
                if (ele != null)
                {
                    IfcPolyline lin = (IfcPolyline)ele;
                    double[][] linea = null;
                    if (!FillPntsVett(lin.PntOIDs, ref linea)) return false;
                    contoprof = new double[1][][];
                    if (Polyline3D(linea, ref contoprof[0])) return true;
                }
                else
                {
                    ele = FindInArray(arbit.CurvaOID, IfcCompoCurvs);
                    if (ele != null)
                    {
                        IfcCompositeCurve compo = (IfcCompositeCurve)ele;
                        double[][] linea = null;
                        if (!ExpandCompositeCurve(compo.SegmOIDs, ref linea, Sezione.toll)) return false;
                        contoprof = new double[1][][];
                        if (Polyline3D(linea, ref contoprof[0])) return true;
                    }
                }
                return false;
            }
            // One contour per curve in CurvOID, outer boundary and voids alike. A curve found in
            // neither list leaves its slot null, which fails the profile.
            if (profilo is IfcArbitraryProfileDefWithVoids)
            {
                IfcArbitraryProfileDefWithVoids voids = (IfcArbitraryProfileDefWithVoids)profilo;
                int njun = voids.CurvOID.Length;
                contoprof = new double[njun][][];
                for (int i = 0; i < voids.CurvOID.Length; i++)
                {
                    contoprof[i] = null;
                    ele = FindInArray(voids.CurvOID[i], IfcPolylines);
                    if (ele != null)
                    {
                        IfcPolyline lin = (IfcPolyline)ele;
                        double[][] linea = null;
                        if (!FillPntsVett(lin.PntOIDs, ref linea)) return false;
                        if (!Polyline3D(linea, ref contoprof[i])) return false;
                    }
                    else
                    {
                        ele = FindInArray(voids.CurvOID[i], IfcCompoCurvs);
                        if (ele != null)
                        {
                            IfcCompositeCurve compo = (IfcCompositeCurve)ele;
                            double[][] linea = null;
                            if (!ExpandCompositeCurve(compo.SegmOIDs, ref linea, Sezione.toll)) return false;
                            if (!Polyline3D(linea, ref contoprof[i])) return false;
                        }
                    }
                    if (contoprof[i] == null) return false;
                }
                return true;
            }
            if (profilo is IfcParametricProfileDef)
            {
                IfcParametricProfileDef parametrico = (IfcParametricProfileDef)profilo;
                if (!parametrico.CreaContoSezXY(moltlen,moltang,ref contoprof)) return false;
                // Without a position the contour stays in the profile's own frame.
                if (parametrico.RifOID != -1)
                {
                    ele = FindInArray(parametrico.RifOID, IfcAxis2Rif2Ds);
                    if (ele == null) return false;
                    IfcAxis2Placement2D sysrif2D = (IfcAxis2Placement2D)ele;
                    double[][] pos = TrasfRif2D(sysrif2D);
                    Pos2DSez(pos, ref contoprof);
                }
                return true;
            }
            else if (profilo is IfcDerivedProfileDef)
            {
                IfcDerivedProfileDef deri = (IfcDerivedProfileDef)profilo;
                ele = FindInArray(deri.ParentOID, IfcClosedProfiles);
                if (ele == null) return false;
                IfcProfileDef prof1 = (IfcProfileDef)ele;
                // A parent that cannot be expanded, or a missing operator, fails the profile.
                if (!ExpandProfile(prof1, moltlen, moltang, ref contoprof)) return false;
                // The operator is applied only once the parent's contours are complete, and its
                // OID must be among the 2D operators.
                CartesianTranformation2D trasf = ExpandCartesianTransformation2D(deri.cartrasfOID);
                if (trasf == null) return false;
                trasf.ApplyToProfile(ref contoprof);
                return true;
            }
            else if (profilo is IfcCompositeProfileDef)
            {
                // Parts are expanded one by one and their contours concatenated in part order, so
                // parts with one and two contours give three. Each point is copied as three
                // coordinates, so every part must yield points with at least three.
                IfcCompositeProfileDef compo = (IfcCompositeProfileDef)profilo;
                double[][][][] tempconto = new double[compo.CurvOID.Length][][][];
                int Icy = 0;
                for (int i=0; i<compo.CurvOID.Length; i++)
                {
                    ele = FindInArray(compo.CurvOID[i], IfcClosedProfiles);
                    if (ele == null) return false;
                    IfcProfileDef subprof = (IfcProfileDef)ele;
                    ExpandProfile(subprof, moltlen, moltang, ref tempconto[i]);
                    if (tempconto[i] == null) return false;
                    Icy += tempconto[i].Length;
                }
                contoprof = new double[Icy][][];
                int h=0;
                for (int k = 0; k < tempconto.Length; k++)
                {
                    for (int j = 0; j < tempconto[k].Length; j++)
                    {
                        int pnts = tempconto[k][j].Length;
                        contoprof[h] = new double[pnts][];
                        for (int p= 0; p<pnts;p++)
                        {
                            contoprof[h][p] = new double[3];
                            for (int w = 0; w < 3; w++)
                                contoprof[h][p][w] = tempconto[k][j][p][w];
                        }
                        h++;
                    }
                }
                return true;
            }
            return false;
        }
        /// <summary>
        /// Expands an extruded area solid into a SweptSolid made of its profile contours, extrusion
        /// direction, depth and optional 3D frame. The depth is the value held in HExtrOID, and one
        /// within 1e-6 of zero rejects the solid. A RifLocOID above zero must name a 3D placement
        /// or null is returned; otherwise cambiorif stays null. A missing solid, profile or
        /// direction, or a profile that does not expand, also returns null.
        /// </summary>
        private SweptSolid ExpandSweptSolid(IFCStructElement iele, int descriOID, double moltlen, double moltang)
        {
            IfcInEntity ele;
            double[][][] proflistacont = null;
            double lunghez = 0;
            double[] direzione = null;
            ele = FindInArray(descriOID, IfcExtrSolids);
            
            //devo capire il profilo
            if (ele == null) return null;
            IfcExtrudedAreaSolid scato = (IfcExtrudedAreaSolid)ele;
            ele = FindInArray(scato.ProfOID, IfcClosedProfiles);
            if (ele == null) return null;
            IfcProfileDef profilo = (IfcProfileDef)ele;
            if (!ExpandProfile(profilo, moltlen, moltang, ref proflistacont)) return null;
            lunghez = scato.HExtrOID;
            if (Math.Abs(lunghez) < 1e-6) return null;
            ele = FindInArray(scato.DirExtrOID, IfcDirections);
            if (ele == null) return null;
            IfcDirection direz = (IfcDirection)ele;
            // Dir is used as stored in the direction entity; nothing here scales or normalises it.
            direzione = direz.Dir;
            //devo capire la trasformazione, altrimenti trasformazioni unitarie
            double[][] cambiorif = null;
            if (scato.RifLocOID > 0)
            {
                ele = FindInArray(scato.RifLocOID, IfcAxis2Rif3Ds);
                if (ele == null) return null;
                IfcAxis2Placement3D sysrif3D = (IfcAxis2Placement3D)ele;
                cambiorif = TrasfRif3D(sysrif3D);

            }
            return new SweptSolid(iele, proflistacont, direzione, lunghez, cambiorif);
        }

        #endregion
        #endregion

        #region Interpretazione IFC

        /// <summary>
        /// First pass: records the path for AddIfcObjs, empties every list, and keeps the element,
        /// material and material-relation records. Only lines starting with '#' after trimming are
        /// examined. A record spread over several lines is consumed by the decoder that handles it.
        /// Returns true once the whole file has been read.
        /// </summary>
        public bool ReadIfcObjs(string FileInp)
        {
            string line;
            IFCStructElement stele = null;
            IfcMaterial ifcMat = null;
            IfcRelMatAss ifcRelMat = null;
            ifcObj Keyword = ifcObj.ifcBeam;
            int OID = 0;
            ArrayList valori = new ArrayList();
            ArrayList rapporti = new ArrayList();
            IFCFile = FileInp;
            Clear();
            using (StreamReader fileic = File.OpenText(FileInp))
            {
                do
                {
                    line = fileic.ReadLine();
                    line = line.Trim();
                    if (line.StartsWith("#"))
                    {
                        // Entity names are matched with Contains, so each element keyword excludes
                        // its *TYPE record, whose name contains it.
                        if ((line.Contains("IFCBEAM") && !line.Contains("IFCBEAMTYPE"))
                           || (line.Contains("IFCCOLUMN") && !line.Contains("IFCCOLUMNTYPE"))
                           || (line.Contains("IFCMEMBER") && !line.Contains("IFCMEMBERTYPE"))
                           || (line.Contains("IFCSLAB") && !line.Contains("IFCSLABTYPE"))
                           || (line.Contains("IFCWALL") && !line.Contains("IFCWALLTYPE"))
                           || line.Contains("IFCWALLSTANDARDCASE"))
                        {//Importa

                            {
                                // The first keyword found sets the kind, tried in the order beam,
                                // column, member, slab, wall.
                                if (line.Contains("IFCBEAM"))
                                    Keyword = ifcObj.ifcBeam;
                                else if (line.Contains("IFCCOLUMN"))
                                    Keyword = ifcObj.ifcColumn;
                                else if (line.Contains("IFCMEMBER"))
                                    Keyword = ifcObj.ifcMember;
                                else if (line.Contains("IFCSLAB"))
                                    Keyword = ifcObj.ifcSlab;
                                else if (line.Contains("IFCWALL"))
                                    Keyword = ifcObj.ifcWall;
                                else if (line.Contains("IFCWALLSTANDARDCASE"))
                                    Keyword = ifcObj.ifcWallStandardCase;
                                bool ris;
                                // Slabs are decoded with their own pattern campislab and
                                // everything else with campi; a record that fails to decode is
                                // skipped.
                                if (line.Contains("IFCSLAB"))
                                    ris = DecodeIfcCampi(fileic, line, IFCStructElement.campislab, ref OID, ref valori);
                                else
                                    ris = DecodeIfcCampi(fileic, line, IFCStructElement.campi, ref OID, ref valori);
                                if (ris == false)
                                { continue; }
                                // The patterns put strings at 0, 2, 3 and 4 and references at 5
                                // and 6. For a slab, the string at 8, when set, is appended to the
                                // one at 4. The element's own OID comes from the record number,
                                // not from valori.
                                string intest = (string)valori[4];
                                if (Keyword == ifcObj.ifcSlab)
                                {
                                    if ((string)valori[8] != null) intest += (string)valori[8];
                                }

                                stele = new IFCStructElement(Keyword, (string)valori[0], OID, (string)valori[2],
                                                             (string)valori[3], intest, (int)valori[5], (int)valori[6]);
                                IfcStructElements.Add(stele);
                                continue;
                            }
                        }//Importa
                        else if (line.Contains("IFCMATERIAL")
                                 && !line.Contains("IFCMATERIALLAYER")
                                 && !line.Contains("IFCMATERIALLIST")
                                 && !line.Contains("IFCMATERIALCLASS")
                                 && !line.Contains("IFCMATERIALDEF")
                                 && !line.Contains("IFCMATERIALPROP"))
                        {
                            // IFCMATERIAL is also part of the layer, list, class, definition and
                            // property names, so those records are excluded above.
                            ifcMat = IfcMaterial.DecodeLine(fileic, line);
                            if (ifcMat != null)
                            {
                                IfcMaterials.Add(ifcMat);
                            }
                            continue;
                        }
                        else if (line.Contains("IFCRELASSOCIATESMATERIAL"))
                        {
                            // Relations are kept until the whole file has been read, because
                            // matching them needs every element and material.
                            ifcRelMat = IfcRelMatAss.DecodeLine(fileic, line);
                            if (ifcRelMat != null)
                            {
                                rapporti.Add(ifcRelMat);
                            }
                            continue;
                        }
                    }
                } while (!fileic.EndOfStream);
                // Each relation is matched to its material by OID. Every structural element the
                // relation lists then takes that material's OID, and an element named by several
                // relations keeps the last one processed. Only the first material with the OID is
                // used.
                foreach (IfcRelMatAss relmat in rapporti)
                {
                    foreach (IfcMaterial mymat in IfcMaterials)
                    {
                        if (mymat.OID == relmat.matOID)
                        {
                            for (int k = 0; k < relmat.EleOIDs.Length; k++)
                            {
                                for (int i = 0; i < IfcStructElements.Count; i++)
                                {
                                    stele = (IFCStructElement)IfcStructElements[i];
                                    if (stele.OID == relmat.EleOIDs[k])
                                        stele.MatOID = mymat.OID;
                                }
                            }
                            break;
                        }
                    }
                }
            }
            return true;
        }
        /// <summary>
        /// Linear test of whether myOID is in OIDs.
        /// </summary>
        private bool TrovatoOID(int myOID, int[] OIDs)
        {
            foreach (int i in OIDs)
            {
                if (i == myOID)
                {
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// Second pass over the file stored by ReadIfcObjs, which must have run first. These lists
        /// are not cleared here, so a second call without a new ReadIfcObjs adds every entity
        /// again. Reads the geometric and unit records, links openings to hosts, sets lenmolt and
        /// anglemolt, translates each element to import and writes the structure to FileOut.
        /// Returns true.
        /// </summary>
        public bool AddIfcObjs(Strutt3d Struttura, string FileOut, string FileReport)
        {
            string line;
            IfcInEntity ele;
            IfcUnitAssignment units = null;
            IfcSILengthUnit lun = null;
            IfcSIAngleUnit angu = null;


            using (StreamReader fileic = File.OpenText(IFCFile))
            {
                do
                {
                    line = fileic.ReadLine();
                    line = line.Trim();
                    if (line.StartsWith("#"))
                    {
                        // Any SI length unit in metres is kept, whatever its prefix, and a later
                        // such record replaces an earlier one.
                        if (line.Contains("IFCSIUNIT") && line.Contains(".LENGTHUNIT.") && line.Contains(".METRE."))
                        {//unità di misura lunghezza
                            int ns = LineOID(line);
                            lun = new IfcSILengthUnit(ns, line);
                            continue;
                        }
                        // As with length, a later plane angle SI unit record replaces an earlier
                        // one.
                        if (line.Contains("IFCSIUNIT") && line.Contains(".PLANEANGLEUNIT."))
                        {//unità di misura angoli
                            int ns = LineOID(line);
                            angu = new IfcSIAngleUnit(ns, line);
                            continue;
                        }
                        // Measures are kept only when their value is a ratio, length or plane
                        // angle measure; they supply the factors of conversion-based units.
                        if (line.Contains("IFCMEASUREWITHUNIT"))
                        {
                            if (line.Contains("IFCRATIOMEASURE") ||
                                  line.Contains("IFCLENGTHMEASURE") ||
                                  line.Contains("IFCPLANEANGLEMEASURE"))
                            {
                                IfcMeasureWithUnit mesune = IfcMeasureWithUnit.DecodeLine(fileic, line);
                                if (mesune != null)
                                    IfcMeasUnits.Add(mesune);
                                continue;
                            }
                        }
                        if (line.Contains("IFCCONVERSIONBASEDUNIT"))
                        {
                            if (line.Contains("LENGTHUNIT") ||
                                  line.Contains(".PLANEANGLEUNIT."))
                            {
                                IfcConversionBasedUnit convbas = IfcConversionBasedUnit.DecodeLine(fileic, line);
                                if (convbas != null)
                                    IfcConvBaseUnits.Add(convbas);
                                continue;
                            }
                        }
                        // From here the tests form one else-if chain, so a line goes to the first
                        // entity whose name it contains. The order matters wherever one name is
                        // part of another.
                        if (line.Contains("IFCDIMENSIONALEXPONENTS"))
                        {
                            IfcDimensionalExponents dimexp = IfcDimensionalExponents.DecodeLine(fileic, line);
                            if (dimexp != null)
                            {
                                IfcDimExps.Add(dimexp);
                            }
                        }
                        else if (line.Contains("IFCUNITASSIGNMENT"))
                        {
                            units = IfcUnitAssignment.DecodeLine(fileic, line);
                        }
                        else if (line.Contains("IFCTRIMMEDCURVE") && line.Contains("PARAMETER"))
                        {
                            // Only trimmed curves given by parameter values are kept.
                            IfcTrimmedCurve curvtrimmata = IfcTrimmedCurve.DecodeLine(fileic, line);
                            if (curvtrimmata != null)
                            {
                                IfcTrimmCurvs.Add(curvtrimmata);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCARTESIANPOINT"))
                        {
                            IfcCartesianPoint pnt = IfcCartesianPoint.DecodeLine(fileic, line);
                            if (pnt != null)
                            {
                                IfcPnts.Add(pnt);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCPOLYLINE"))
                        {
                            IfcPolyline pole = IfcPolyline.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcPolylines.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCOMPOSITECURVE") && !line.Contains("IFCCOMPOSITECURVESEGMENT"))
                        {
                            // IFCCOMPOSITECURVE is part of IFCCOMPOSITECURVESEGMENT, hence the
                            // exclusion in the test.
                            IfcCompositeCurve pole = IfcCompositeCurve.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcCompoCurvs.Add(pole);

                                continue;
                            }
                        }
                        else if (line.Contains("IFCCOMPOSITECURVESEGMENT"))
                        {
                            IfcCompositeCurveSegment pole = IfcCompositeCurveSegment.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcCompoSegms.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCSHAPEREPRESENTATION"))
                        {
                            IfcShapeRepresentation pole = IfcShapeRepresentation.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcShapeRepresentations.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCAXIS2PLACEMENT3D"))
                        {
                            IfcAxis2Placement3D pole = IfcAxis2Placement3D.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcAxis2Rif3Ds.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCAXIS2PLACEMENT2D"))
                        {
                            IfcAxis2Placement2D pole = IfcAxis2Placement2D.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcAxis2Rif2Ds.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCPRODUCTDEFINITIONSHAPE"))
                        {
                            IfcProducDefShape pole = IfcProducDefShape.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcProdDefShapes.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCEXTRUDEDAREASOLID"))
                        {
                            IfcExtrudedAreaSolid pole = IfcExtrudedAreaSolid.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcExtrSolids.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCARBITRARYCLOSEDPROFILEDEF"))
                        {
                            // Every profile kind below goes into IfcClosedProfiles, whatever its
                            // type.
                            IfcArbitraryClosedProfileDef pole = IfcArbitraryClosedProfileDef.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcClosedProfiles.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCOMPOSITEPROFILEDEF"))
                        {
                            IfcCompositeProfileDef compo = IfcCompositeProfileDef.DecodeLine(fileic, line);
                            if (compo != null)
                            {
                                IfcClosedProfiles.Add(compo);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCDERIVEDPROFILEDEF"))
                        {
                            IfcDerivedProfileDef pole = IfcDerivedProfileDef.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcClosedProfiles.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCARBITRARYPROFILEDEFWITHVOIDS"))
                        {
                            IfcArbitraryProfileDefWithVoids compo = IfcArbitraryProfileDefWithVoids.DecodeLine(fileic, line);
                            if (compo != null)
                            {
                                IfcClosedProfiles.Add(compo);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCIRCLEPROFILEDEF"))
                        {
                            IfcCircleProfileDef cerchio = IfcCircleProfileDef.DecodeLine(fileic, line);
                            if (cerchio != null)
                            {
                                IfcClosedProfiles.Add(cerchio);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCIRCLEHOLLOWPROFILEDEF"))
                        {
                            IfcCircleHollowProfileDef cerchio = IfcCircleHollowProfileDef.DecodeLine(fileic, line);
                            if (cerchio != null)
                            {
                                IfcClosedProfiles.Add(cerchio);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCIRCLE") &&
                                 !line.Contains("IFCCIRCLEPROFILEDEF") &&
                                 !line.Contains("IFCCIRCLEHOLLOWPROFILEDEF"))
                        {
                            // IFCCIRCLE is part of the circle profile names, hence the exclusions.
                            // Plain circles go to IfcBaseCurvs, where trimmed curves look up their
                            // base.
                            IfcCircle cerchio = IfcCircle.DecodeLine(fileic, line);
                            if (cerchio != null)
                            {
                                IfcBaseCurvs.Add(cerchio);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCRECTANGLEPROFILEDEF"))
                        {
                            IfcRectangleProfileDef rettangolo = IfcRectangleProfileDef.DecodeLine(fileic, line);
                            if (rettangolo != null)
                            {
                                IfcClosedProfiles.Add(rettangolo);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCRECTANGLEHOLLOWPROFILEDEF"))
                        {
                            IfcRectangleHollowProfileDef rettangolo = IfcRectangleHollowProfileDef.DecodeLine(fileic, line);
                            if (rettangolo != null)
                            {
                                IfcClosedProfiles.Add(rettangolo);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCLSHAPEPROFILEDEF"))
                        {
                            IfcLShapeProfileDef rettangolo = IfcLShapeProfileDef.DecodeLine(fileic, line);
                            if (rettangolo != null)
                            {
                                IfcClosedProfiles.Add(rettangolo);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCISHAPEPROFILEDEF"))
                        {
                            IfcIShapeProfileDef aide = IfcIShapeProfileDef.DecodeLine(fileic, line);
                            if (aide != null)
                            {
                                IfcClosedProfiles.Add(aide);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCTSHAPEPROFILEDEF"))
                        {
                            IfcTShapeProfileDef tee = IfcTShapeProfileDef.DecodeLine(fileic, line);
                            if (tee != null)
                            {
                                IfcClosedProfiles.Add(tee);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCSHAPEPROFILEDEF"))
                        {
                            IfcCShapeProfileDef ce = IfcCShapeProfileDef.DecodeLine(fileic, line);
                            if (ce != null)
                            {
                                IfcClosedProfiles.Add(ce);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCUSHAPEPROFILEDEF"))
                        {
                            IfcUShapeProfileDef uelle = IfcUShapeProfileDef.DecodeLine(fileic, line);
                            if (uelle != null)
                            {
                                IfcClosedProfiles.Add(uelle);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCLOCALPLACEMENT"))
                        {
                            IfcLocalPlacement pole = IfcLocalPlacement.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcLocalPlacements.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCDIRECTION"))
                        {
                            IfcDirection pole = IfcDirection.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcDirections.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCOPENINGELEMENT"))
                        {
                            // Openings join IfcStructElements after the elements read by
                            // ReadIfcObjs, so the main loop below finds and translates them like
                            // any element.
                            IfcOpeningElement buco = IfcOpeningElement.DecodeLine(fileic, line);
                            if (buco != null)
                            {
                                IfcStructElements.Add(buco);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCRELVOIDSELEMENT"))
                        {
                            IfcRelVoidsElement pole = IfcRelVoidsElement.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcRelVoids.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCFACETEDBREP"))
                        {
                            IfcFacetedBrep pole = IfcFacetedBrep.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcFacetedBreps.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCLOSEDSHELL"))
                        {
                            IfcClosedShell pole = IfcClosedShell.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcClosedShells.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCFACEOUTERBOUND") || line.Contains("IFCFACEBOUND"))
                        {
                            // Outer and plain bounds go into the same list, ahead of IFCFACE, whose
                            // name they contain.
                            IfcFaceBound pole = IfcFaceBound.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcFaceBounds.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCFACE"))
                        {
                            IfcFace pole = IfcFace.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcFaces.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCPOLYLOOP"))
                        {
                            IfcPolyLoop pole = IfcPolyLoop.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcPolyLoops.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCMAPPEDITEM"))
                        {
                            IfcMappedItem pole = IfcMappedItem.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcMappedItems.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCREPRESENTATIONMAP"))
                        {
                            IfcRepresentationMap pole = IfcRepresentationMap.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcRepMaps.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCARTESIANTRANSFORMATIONOPERATOR3DNONUNIFORM"))
                        {
                            // The non-uniform name contains the plain 3D operator's, so it is tested
                            // first; both kinds share IfcCartTransf3D.
                            IfcCartesianTransformationOperator3DNonUniform pole = IfcCartesianTransformationOperator3DNonUniform.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcCartTransf3D.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCARTESIANTRANSFORMATIONOPERATOR3D"))
                        {
                            IfcCartesianTransformationOperator3D pole = IfcCartesianTransformationOperator3D.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcCartTransf3D.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCCARTESIANTRANSFORMATIONOPERATOR2D"))
                        {
                            IfcCartesianTransformationOperator2D pole = IfcCartesianTransformationOperator2D.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcCartTransf2D.Add(pole);
                                continue;
                            }
                        }
                        else if (line.Contains("IFCBOOLEANCLIPPINGRESULT"))
                        {
                            IfcBooleanClippingResult pole = IfcBooleanClippingResult.DecodeLine(fileic, line);
                            if (pole != null)
                            {
                                IfcBooleanClipps.Add(pole);
                                continue;
                            }
                        }
                    }
                } while (!fileic.EndOfStream);
            }
            #region Riordino rispetto dimensionale
            // A void relation links a host (dichiOID) to an opening (apeOID). Only openings whose
            // host is to be imported are flagged, given the host as parent and the relation's OID
            // as relGUID.
            foreach (IfcRelVoidsElement voids in IfcRelVoids)
            {
                ele = FindInArray(voids.dichiOID, IfcStructElements);
                if (ele == null) continue;
                IFCStructElement aper = (IFCStructElement)ele;
                if (!aper.toimport) continue;
                ele = FindInArray(voids.apeOID, IfcStructElements);
                if (ele != null)
                {
                    if (ele is IfcOpeningElement)
                    {
                        IfcOpeningElement aperata = (IfcOpeningElement)ele;
                        aperata.toimport = true;
                        aperata.parentElement = aper;
                        aperata.relGUID = voids.OID;
                    }
                }
            }
            #endregion
            // lenmolt is lun.molt when the metre SI unit is itself assigned. Otherwise, the first
            // assigned conversion-based length unit whose measure is based on that SI unit gives
            // lun.molt times its convmolt: molt 1 and convmolt 0.5 give 0.5. With neither, lenmolt
            // stays 1. units and lun must both have been read from the file.
            lenmolt = 1;
            if (TrovatoOID(lun.OID, units.theUnits))
            {
                lenmolt = lun.molt;
            }
            else
            {
                foreach (IfcConversionBasedUnit nuova in IfcConvBaseUnits)
                {
                    if (nuova.dicosa == grandezza.lunghezze)
                    {
                        if (TrovatoOID(nuova.OID, units.theUnits))
                        {
                            ele = FindInArray(nuova.moltOID, IfcMeasUnits);
                            if (ele != null)
                            {
                                IfcMeasureWithUnit misura = (IfcMeasureWithUnit)ele;
                                if (misura.baseunitOID == lun.OID)
                                {
                                    lenmolt = lun.molt * misura.convmolt;
                                    break;
                                }

                            }
                        }
                    }
                }
            }
            // Angles follow the same rule with the plane angle SI unit; without one, anglemolt
            // stays 1.
            anglemolt = 1;
            if (angu != null)
            {
                if (TrovatoOID(angu.OID, units.theUnits))
                {
                    anglemolt = angu.molt;
                }
                else
                {
                    foreach (IfcConversionBasedUnit nuova in IfcConvBaseUnits)
                    {
                        if (nuova.dicosa == grandezza.angoli)
                        {
                            if (TrovatoOID(nuova.OID, units.theUnits))
                            {
                                ele = FindInArray(nuova.moltOID, IfcMeasUnits);
                                if (ele != null)
                                {
                                    IfcMeasureWithUnit misura = (IfcMeasureWithUnit)ele;
                                    if (misura.baseunitOID == angu.OID)
                                    {
                                        anglemolt = angu.molt * misura.convmolt;
                                        break;
                                    }

                                }
                            }
                        }
                    }
                }
            }

            // Every translated solid below passes through this one IFCStrutt, built with both
            // factors and the target Struttura, and it writes the output at the end.
            IFCStrutt struttura = new IFCStrutt(lenmolt, anglemolt, Struttura);
            foreach (IFCStructElement ele1 in IfcStructElements)
            {
                // compreso records whether a representation of the element was translated. It ends
                // the search over representations and decides whether the warning event is raised.
                bool compreso = false;
                if (ele1.toimport)
                {
                    ArrayList dacon = new ArrayList();
                    // dacon is the element's placement chain, innermost frame first.
                    if (!RifTrasf3D(ele1.PlacRelToOID,ref dacon)) continue;
                    bool aperati = false;
                    // An opening takes its host's colour and sets aperati, which is passed on to
                    // AddGeometry.
                    if (ele1.tipele == ifcObj.ifcOpening)
                    {
                        IfcOpeningElement buco = (IfcOpeningElement)ele1;
                        ele = FindInArray(buco.parentElement.OID, IfcStructElements);
                        if (ele != null)
                        {
                            ele1.colore = ((IFCStructElement)ele).colore;
                            aperati = true;
                        }
                    }
                    // Representations are tried in the order of the product shape's list, and the
                    // first one translated ends the search.
                    if (ele1.RepShapeOID >= 0)
                    {
                        ele = FindInArray(ele1.RepShapeOID, IfcProdDefShapes);
                        if (ele != null)
                        {
                            IfcProducDefShape myprodSape = (IfcProducDefShape)ele;
                            foreach (int OIDRepre in myprodSape.ShapeOIDs)
                            {
                                ele = FindInArray(OIDRepre, IfcShapeRepresentations);
                                if (ele != null)
                                {
                                    IfcShapeRepresentation rep = (IfcShapeRepresentation)ele;
                                    if (rep.TipoSolido() == tiposolido.MappedRepresentation)
                                    {
                                        MappedSolid content = ExpandMappedSolid(ele1, rep.DescriShape(), lenmolt, anglemolt);
                                        // A mapped item that cannot be expanded is skipped.
                                        if (content == null) continue;
                                        // A mapped solid is first offered as a beam, together with
                                        // the placement chain, the map's frame and its
                                        // transformation. Only when that fails is it transformed
                                        // and added as geometry.
                                        if (content.solido is SweptSolid)
                                        {
                                            if (struttura.SweptSolidToDolbeam((SweptSolid)content.solido, dacon, content.rifloc,content.cartrasf))
                                            {
                                                TranslationEventArgs e11 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "asta");
                                                OnTranslated(e11);
                                                compreso = true;
                                                break;
                                            }
                                        }
                                        else if (content.solido is BrepSolid)
                                        {
                                            if (struttura.BRepSolidToDolbeam((BrepSolid)content.solido, dacon, content.rifloc, content.cartrasf))
                                            {
                                                TranslationEventArgs e11 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "asta");
                                                OnTranslated(e11);
                                                compreso = true;
                                                break;
                                            }

                                        }
                                        if (content.solido == null || compreso) continue;
                                        // GeometryTransform runs only after the beam attempt. The
                                        // beam converters therefore get the untransformed solid
                                        // plus the frames, while AddGeometry gets the transformed
                                        // solid.
                                        content.solido.GeometryTransform(dacon, content.rifloc, content.cartrasf);
                                        if (!struttura.AddGeometry(content.solido, ref ele1.colore, aperati)) continue;
                                        TranslationEventArgs e12 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "wireframe");
                                        OnTranslated(e12);
                                        compreso = true;
                                        break;
                                    }
                                    
                                    else if (rep.TipoSolido() == tiposolido.Clipping)
                                    {
                                        
                                        // A clipping result is offered as a beam only when it
                                        // resolves to a swept solid; a BRep from it goes straight
                                        // to AddGeometry.
                                        SolidGeometry ClipSol = ExpandClippedSolid(ele1, rep.DescriShape(), lenmolt, anglemolt);
                                        if (ClipSol is SweptSolid) {
                                            if (struttura.SweptSolidToDolbeam((SweptSolid)ClipSol, dacon, null, null))
                                            {
                                                TranslationEventArgs e11 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "asta");
                                                OnTranslated(e11);
                                                compreso = true;
                                                break;
                                            }
                                        }
                                        if (ClipSol == null || compreso) continue;
                                        ClipSol.GeometryTransform(dacon, null, null);
                                        if (!struttura.AddGeometry(ClipSol, ref ele1.colore, aperati)) continue;
                                        TranslationEventArgs e12 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "wireframe");
                                        OnTranslated(e12);
                                        compreso = true;
                                        break;
                                    }
                                    // The mapped and clipping branches above always leave the
                                    // iteration, so only other kinds reach these tests.
                                    if (rep.TipoSolido() == tiposolido.SweptSolid)
                                    {
                                        SweptSolid nuovo = ExpandSweptSolid(ele1, rep.DescriShape(), lenmolt, anglemolt);
                                        if (nuovo == null) continue;
                                        // A swept solid reached without a mapping has no map frame
                                        // or transformation, hence the two nulls.
                                        if (struttura.SweptSolidToDolbeam(nuovo, dacon,null,null))
                                        {
                                            TranslationEventArgs e11 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "asta");
                                            OnTranslated(e11);
                                            compreso = true;
                                            break;
                                        }
                                        nuovo.GeometryTransform(dacon, null, null);
                                        if (!struttura.AddGeometry(nuovo, ref ele1.colore, aperati)) continue;
                                        TranslationEventArgs e12 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "wireframe");
                                        OnTranslated(e12);
                                        compreso = true;
                                        break;
                                    }
                                    else if (rep.TipoSolido() == tiposolido.BRep)
                                    {
                                        // A BRep is also offered as a beam first, then transformed
                                        // and added as geometry.
                                        BrepSolid brepsolid = ExpandBrepSolid(ele1, rep.DescriShape());
                                        if (brepsolid != null)
                                        {                                            
                                            if (struttura.BRepSolidToDolbeam(brepsolid, dacon, null, null))
                                            {
                                                TranslationEventArgs e11 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "asta");
                                                OnTranslated(e11);
                                                compreso = true;
                                                break;
                                            }
                                            brepsolid.GeometryTransform(dacon, null, null);
                                            struttura.AddGeometry(brepsolid, ref ele1.colore, aperati);
                                            TranslationEventArgs e12 = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), "wireframe");
                                            OnTranslated(e12);
                                            compreso = true;
                                            break;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                // Elements not to import also arrive here and get this event. The index is the
                // element's place in IfcStructElements, as in the other events.
                if (!compreso)//warning
                {
                    TranslationEventArgs e = new TranslationEventArgs(IfcStructElements.IndexOf(ele1), " ");
                    this.OnTranslated(e);
                }
            }
            // The structure is written only after every element has been handled.
            struttura.WriteToStr(FileOut); 
            return true;
        }
        #endregion

    }
}
