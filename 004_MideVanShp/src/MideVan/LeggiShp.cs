/*
 * Reads a shapefile through one shared ShpData and hands back its geometry converted to G2d and
 * G3d types. Leggi passes its arguments straight to ShpData.Load. Each Recupera method then walks
 * every record with ShpData.ForEach and keeps only the records of one shape type. It turns each
 * kept record into points or polylines, paired in a tuple with the attribute array that ForEach
 * supplies for that record. Multi-part lines and polygons are split so that each part becomes its
 * own tuple. Polygon rings are closed by repeating their first vertex.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using MideVan.Shp;

namespace MideVan
{
    public sealed class LeggiShp
    {
        /// <summary>
        /// The single ShpData that Leggi loads into and every Recupera method reads. It is created
        /// once in the constructor and never replaced.
        /// </summary>
        private ShpData m_sd;

        public LeggiShp()
        {
            m_sd = new ShpData();
        }

        /// <summary>
        /// Forwards fn, lshx and ldbf unchanged to ShpData.Load. Nothing is caught here, so any
        /// exception from loading reaches the caller.
        /// </summary>
        public void Leggi(string fn, bool lshx, bool ldbf)
        {
            m_sd.Load(fn, lshx, ldbf);
        }

        public string[] RecuperaNomiCampi()
        {
            return m_sd.GetFieldNames();
        }

        /// <summary>
        /// Returns one 2D point per Point record, in the order ForEach visits them. The result is
        /// an empty array when no record has this type.
        /// </summary>
        public Tuple<G2dPunto, object[]>[] RecuperaPoint()
        {
            List<Tuple<G2dPunto, object[]>> lpl = new List<Tuple<G2dPunto, object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    // The type check and the cast below both filter. A record that reports Point
                    // but is not a Point object is skipped by the null test, not rejected with an
                    // error.
                    if (rc.ShapeType != SHPShapeType.Point) return;

                    Point p = rc as Point;

                    if (Object.ReferenceEquals(p, null)) return;

                    G2dPunto lp = new G2dPunto(p.Point2D.X, p.Point2D.Y);

                    // The tuple keeps the attr array that ForEach passed in. No copy is made here.
                    lpl.Add(Tuple.Create(lp, attr));
                }
            );

            return lpl.ToArray();
        }

        /// <summary>
        /// Returns one tuple per MultiPoint record, with all of the record's points kept together
        /// in one array in file order, dropping nothing but Z-less coordinates already absent.
        /// </summary>
        public Tuple<G2dPunto[], object[]>[] RecuperaMultiPoint()
        {
            List<Tuple<G2dPunto[], object[]>> lpl = new List<Tuple<G2dPunto[], object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                 {
                     if (rc.ShapeType != SHPShapeType.MultiPoint) return;

                     MultiPoint p = rc as MultiPoint;

                     if (Object.ReferenceEquals(p, null)) return;

                     // The array is sized by NumPoints, and the loop indexes Points up to
                     // NumPoints. So Points must hold at least that many entries, or indexing
                     // fails.
                     G2dPunto[] pp = new G2dPunto[p.NumPoints];

                     for (int i = 0; i < p.NumPoints; i++)
                     {
                         pp[i] = new G2dPunto(p.Points[i].X, p.Points[i].Y);
                     }

                     lpl.Add(Tuple.Create(pp, attr));
                 }
            );

            return lpl.ToArray();
        }

        /// <summary>
        /// Works like RecuperaPoint but keeps Z. Here the coordinate is read from the Point
        /// property rather than Point2D.
        /// </summary>
        public Tuple<G3dPunto, object[]>[] RecuperaPointZ()
        {
            List<Tuple<G3dPunto, object[]>> lpl = new List<Tuple<G3dPunto, object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    if (rc.ShapeType != SHPShapeType.PointZ) return;

                    PointZ p = rc as PointZ;

                    if (Object.ReferenceEquals(p, null)) return;

                    G3dPunto lp = new G3dPunto(p.Point.X, p.Point.Y, p.Point.Z);

                    lpl.Add(Tuple.Create(lp, attr));
                }
            );

            return lpl.ToArray();
        }

        /// <summary>
        /// Works like RecuperaMultiPoint but keeps Z for every point.
        /// </summary>
        public Tuple<G3dPunto[], object[]>[] RecuperaMultiPointZ()
        {
            List<Tuple<G3dPunto[], object[]>> lpl = new List<Tuple<G3dPunto[], object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    if (rc.ShapeType != SHPShapeType.MultiPointZ) return;

                    MultiPointZ p = rc as MultiPointZ;

                    if (Object.ReferenceEquals(p, null)) return;

                    G3dPunto[] pp = new G3dPunto[p.NumPoints];

                    for (int i = 0; i < p.NumPoints; i++)
                    {
                        pp[i] = new G3dPunto(p.Points[i].X, p.Points[i].Y, p.Points[i].Z);
                    }

                    lpl.Add(Tuple.Create(pp, attr));
                }
            );

            return lpl.ToArray();
        }

        /// <summary>
        /// Returns 2D polylines from PolyLine records. A single record can yield several tuples,
        /// one per part, and they all share the same attribute array.
        /// </summary>
        public Tuple<G2dPolilinea, object[]>[] RecuperaPolyLine()
        {
            List<Tuple<G2dPolilinea, object[]>> lpl = new List<Tuple<G2dPolilinea, object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    if (rc.ShapeType != SHPShapeType.PolyLine) return;

                    PolyLine p = rc as PolyLine;

                    if (Object.ReferenceEquals(p, null)) return;

                    // When a record reports no parts, the whole Points array becomes one polyline.
                    // Its length comes from Points.Length, not from a separate count.
                    if (p.NumParts <= 0)
                    {
                        G2dPolilinea lp = new G2dPolilinea(p.Points.Length);

                        for (int i = 0; i < p.Points.Length; i++)
                        {
                            lp[i] = new G2dPunto(p.Points[i].X, p.Points[i].Y);
                        }

                        lpl.Add(Tuple.Create(lp, attr));
                    }
                    else
                    {
                        // Parts.Length, not NumParts, decides how many parts are produced here.
                        for (int ip = 0; ip < p.Parts.Length; ip++)
                        {
                            int cs = p.Parts[ip];
                            // Parts holds the start index of each part in Points. A part ends just
                            // before the next start, and the last part runs to the end of Points.
                            // For example, with Parts {0, 3} and 7 points, the parts are [0,3)
                            // with 3 vertices and [3,7) with 4 vertices.
                            int cf = (ip < p.Parts.Length - 1) ? p.Parts[ip + 1] : p.Points.Length;

                            G2dPolilinea lp = new G2dPolilinea(cf - cs);

                            for (int i = cs; i < cf; i++)
                            {
                                // Shifting by cs makes each part's vertices start at index 0 in
                                // its own polyline.
                                lp[i - cs] = new G2dPunto(p.Points[i].X, p.Points[i].Y);
                            }

                            lpl.Add(Tuple.Create(lp, attr));
                        }
                    }
                }
            );
            
            return lpl.ToArray();
        }

        /// <summary>
        /// Splits Polygon records into rings exactly as RecuperaPolyLine splits lines, then closes
        /// each ring, returning one tuple per ring.
        /// </summary>
        public Tuple<G2dPolilinea, object[]>[] RecuperaPolygon()
        {
            List<Tuple<G2dPolilinea, object[]>> lpl = new List<Tuple<G2dPolilinea, object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    if (rc.ShapeType != SHPShapeType.Polygon) return;

                    Polygon p = rc as Polygon;

                    if (Object.ReferenceEquals(p, null)) return;

                    if (p.NumParts <= 0)
                    {
                        G2dPolilinea lp = new G2dPolilinea(p.Points.Length);

                        for (int i = 0; i < p.Points.Length; i++)
                        {
                            lp[i] = new G2dPunto(p.Points[i].X, p.Points[i].Y);
                        }

                        // A ring with more than one vertex whose first and last vertices differ,
                        // compared with G2dPunto's != operator, gets its first vertex appended.
                        // For example, a square given as 4 corners ends with 5 vertices. A ring
                        // already ending on its start is left as is, and rings of 0 or 1 vertex
                        // are not touched.
                        if (lp.NumVertici > 1 && lp[0] != lp[lp.NumVertici - 1])
                        {
                            lp.Aggiungi(lp[0]);
                        }

                        lpl.Add(Tuple.Create(lp, attr));
                    }
                    else
                    {
                        for (int ip = 0; ip < p.Parts.Length; ip++)
                        {
                            int cs = p.Parts[ip];
                            int cf = (ip < p.Parts.Length - 1) ? p.Parts[ip + 1] : p.Points.Length;

                            G2dPolilinea lp = new G2dPolilinea(cf - cs);

                            for (int i = cs; i < cf; i++)
                            {
                                lp[i - cs] = new G2dPunto(p.Points[i].X, p.Points[i].Y);
                            }

                            // Each part is closed on its own by the same rule, so every ring of a
                            // multi-ring polygon ends on its own first vertex.
                            if (lp.NumVertici > 1 && lp[0] != lp[lp.NumVertici - 1])
                            {
                                lp.Aggiungi(lp[0]);
                            }

                            lpl.Add(Tuple.Create(lp, attr));
                        }
                    }
                }
            );

            return lpl.ToArray();
        }

        /// <summary>
        /// Works like RecuperaPolyLine but keeps Z, with the same part splitting and no closing.
        /// </summary>
        public Tuple<G3dPolilinea, object[]>[] RecuperaPolyLineZ()
        {
            List<Tuple<G3dPolilinea, object[]>> lpl = new List<Tuple<G3dPolilinea, object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    if (rc.ShapeType != SHPShapeType.PolyLineZ) return;

                    PolyLineZ p = rc as PolyLineZ;

                    if (Object.ReferenceEquals(p, null)) return;

                    if (p.NumParts <= 0)
                    {
                        G3dPolilinea lp = new G3dPolilinea(p.Points.Length);

                        for (int i = 0; i < p.Points.Length; i++)
                        {
                            lp[i] = new G3dPunto(p.Points[i].X, p.Points[i].Y, p.Points[i].Z);
                        }

                        lpl.Add(Tuple.Create(lp, attr));
                    }
                    else
                    {
                        for (int ip = 0; ip < p.Parts.Length; ip++)
                        {
                            int cs = p.Parts[ip];
                            int cf = (ip < p.Parts.Length - 1) ? p.Parts[ip + 1] : p.Points.Length;

                            G3dPolilinea lp = new G3dPolilinea(cf - cs);

                            for (int i = cs; i < cf; i++)
                            {
                                lp[i - cs] = new G3dPunto(p.Points[i].X, p.Points[i].Y, p.Points[i].Z);
                            }

                            lpl.Add(Tuple.Create(lp, attr));
                        }
                    }
                }
            );

            return lpl.ToArray();
        }

        /// <summary>
        /// Works like RecuperaPolygon but keeps Z. Rings are closed with the same rule, using
        /// G3dPunto's != operator, so the comparison involves Z as that operator defines it.
        /// </summary>
        public Tuple<G3dPolilinea, object[]>[] RecuperaPolygonZ()
        {
            List<Tuple<G3dPolilinea, object[]>> lpl = new List<Tuple<G3dPolilinea, object[]>>();

            m_sd.ForEach
            (
                delegate(SHPRecordContents rc, object[] attr)
                {
                    if (rc.ShapeType != SHPShapeType.PolygonZ) return;

                    PolygonZ p = rc as PolygonZ;

                    if (Object.ReferenceEquals(p, null)) return;

                    if (p.NumParts <= 0)
                    {
                        G3dPolilinea lp = new G3dPolilinea(p.Points.Length);

                        for (int i = 0; i < p.Points.Length; i++)
                        {
                            lp[i] = new G3dPunto(p.Points[i].X, p.Points[i].Y, p.Points[i].Z);
                        }

                        if (lp.NumVertici > 1 && lp[0] != lp[lp.NumVertici - 1])
                        {
                            lp.Aggiungi(lp[0]);
                        }

                        lpl.Add(Tuple.Create(lp, attr));
                    }
                    else
                    {
                        for (int ip = 0; ip < p.Parts.Length; ip++)
                        {
                            int cs = p.Parts[ip];
                            int cf = (ip < p.Parts.Length - 1) ? p.Parts[ip + 1] : p.Points.Length;

                            G3dPolilinea lp = new G3dPolilinea(cf - cs);

                            for (int i = cs; i < cf; i++)
                            {
                                lp[i - cs] = new G3dPunto(p.Points[i].X, p.Points[i].Y, p.Points[i].Z);
                            }

                            if (lp.NumVertici > 1 && lp[0] != lp[lp.NumVertici - 1])
                            {
                                lp.Aggiungi(lp[0]);
                            }

                            lpl.Add(Tuple.Create(lp, attr));
                        }
                    }
                }
            );

            return lpl.ToArray();
        }
    }
}
