/*
 * Defines the coordinate types, bounding boxes, headers and shape record contents that the SHP
 * writer encodes. Bounding boxes grow through Include calls: the first value seeds the minimum and
 * maximum, and later values widen them. XY, Z and M each have a separate flag. Each
 * SHPRecordContents subclass reports its encoded byte size, folds its extent into a shared
 * SHPBoundingBoxZ through UpdateBox, and passes itself to the matching ShpWriter method in Write.
 * The Box cache on each shape is filled only by ComputeBox or by direct assignment. UpdateBox uses
 * that cache when its flags are set and otherwise walks the points.
 */
using System;

namespace MideVan.Shp
{
    [Serializable()]
    internal sealed class SHPPoint
    {
        internal double X { get; set; }
        internal double Y { get; set; }

        /// <summary>
        /// Chains to the two-value constructor, so a default point sits at the origin.
        /// </summary>
        internal SHPPoint()
            : this(0.0, 0.0)
        {
        }
        internal SHPPoint(double xc, double yc)
        {
            this.X = xc;
            this.Y = yc;
        }
        internal SHPPoint(SHPPoint e)
        {
            this.X = e.X;
            this.Y = e.Y;
        }
        /// <summary>
        /// Two 8-byte doubles; the multi-point and poly shapes charge this much per XY pair.
        /// </summary>
        internal static readonly int ByteLength = 16;
    };

    [Serializable()]
    internal sealed class SHPPointM
    {
        internal double X { get; set; }
        internal double Y { get; set; }
        internal double M { get; set; }

        internal SHPPointM()
            : this(0.0, 0.0, 0.0)
        {
        }
        internal SHPPointM(double xc, double yc, double mc)
        {
            this.X = xc;
            this.Y = yc;
            this.M = mc;
        }
        internal SHPPointM(SHPPointM e)
        {
            this.X = e.X;
            this.Y = e.Y;
            this.M = e.M;
        }
        /// <summary>
        /// Three 8-byte doubles for X, Y and M.
        /// </summary>
        internal static readonly int ByteLength = 24;
    };

    [Serializable()]
    internal sealed class SHPPointZ
    {
        internal double X { get; set; }
        internal double Y { get; set; }
        internal double Z { get; set; }
        internal double M { get; set; }

        internal SHPPointZ()
            : this(0.0, 0.0, 0.0, 0.0)
        {
        }
        internal SHPPointZ(double xc, double yc, double zc, double mc)
        {
            this.X = xc;
            this.Y = yc;
            this.Z = zc;
            this.M = mc;
        }
        internal SHPPointZ(SHPPointZ e)
        {
            this.X = e.X;
            this.Y = e.Y;
            this.Z = e.Z;
            this.M = e.M;
        }
        /// <summary>
        /// Four 8-byte doubles for X, Y, Z and M.
        /// </summary>
        internal static readonly int ByteLength = 32;
    };

    /// <summary>
    /// Running XY extent. HasValue stays false until a point or a non-empty box is included, so the
    /// zeroes set by the constructor never take part in the Min and Max comparisons.
    /// </summary>
    [Serializable()]
    internal sealed class SHPBoundingBox
    {
        internal double Xmin { get; set; }
        internal double Ymin { get; set; }
        internal double Xmax { get; set; }
        internal double Ymax { get; set; }
        internal bool HasValue { get; private set; }

        internal SHPBoundingBox()
        {
            this.Xmin = 0.0;
            this.Ymin = 0.0;
            this.Xmax = 0.0;
            this.Ymax = 0.0;
            this.HasValue = false;
        }
        /// <summary>
        /// The flag is copied too, so a copy of an empty box stays empty and will seed from its
        /// first value.
        /// </summary>
        internal SHPBoundingBox(SHPBoundingBox e)
        {
            this.Xmin = e.Xmin;
            this.Ymin = e.Ymin;
            this.Xmax = e.Xmax;
            this.Ymax = e.Ymax;
            this.HasValue = e.HasValue;
        }
        /// <summary>
        /// The helper runs before the flag is set, so the first point seeds the box instead of
        /// being compared with zeroes. For example, starting empty, (3,5) gives Xmin = Xmax = 3 and
        /// Ymin = Ymax = 5; adding (1,7) then gives Xmin 1, Xmax 3, Ymin 5, Ymax 7.
        /// </summary>
        internal void Include(SHPPoint p)
        {
            this.Include(p.X, p.Y);
            this.HasValue = true;
        }
        /// <summary>
        /// An empty source is ignored. The min corner goes in first and may seed an empty target.
        /// The flag is set before the max corner, so that corner widens the box instead of
        /// reseeding it. For example, an empty target merged with (0,0)-(4,2) seeds at 0,0 and then
        /// widens to Xmax 4, Ymax 2.
        /// </summary>
        internal void Include(SHPBoundingBox b)
        {
            if (b.HasValue)
            {
                this.Include(b.Xmin, b.Ymin);
                this.HasValue = true;
                this.Include(b.Xmax, b.Ymax);
            }
        }
        /// <summary>
        /// When the box is empty, both min and max take the point and the method returns. It never
        /// sets HasValue itself, so every public caller sets the flag after calling it.
        /// </summary>
        private void Include(double pX, double pY)
        {
            if (!this.HasValue)
            {
                this.Xmin = pX;
                this.Xmax = pX;
                this.Ymin = pY;
                this.Ymax = pY;
                return;
            }

            this.Xmin = Math.Min(this.Xmin, pX);
            this.Xmax = Math.Max(this.Xmax, pX);
            this.Ymin = Math.Min(this.Ymin, pY);
            this.Ymax = Math.Max(this.Ymax, pY);
        }
        /// <summary>
        /// Four doubles: the XY minimum and maximum.
        /// </summary>
        internal static readonly int ByteLength = 32;
    };

    /// <summary>
    /// Tracks XY and M independently through HasValue and HasValueM. Including a plain SHPPoint
    /// touches only XY, so the M range can stay unset while XY is filled.
    /// </summary>
    [Serializable()]
    internal sealed class SHPBoundingBoxM
    {
        internal double Xmin { get; set; }
        internal double Ymin { get; set; }
        internal double Xmax { get; set; }
        internal double Ymax { get; set; }
        internal double Mmin { get; set; }
        internal double Mmax { get; set; }
        internal bool HasValue { get; private set; }
        internal bool HasValueM { get; private set; }

        internal SHPBoundingBoxM()
        {
            this.Xmin = 0.0;
            this.Ymin = 0.0;
            this.Xmax = 0.0;
            this.Ymax = 0.0;
            this.Mmin = 0.0;
            this.Mmax = 0.0;
            this.HasValue = false;
            this.HasValueM = false;
        }
        internal SHPBoundingBoxM(SHPBoundingBoxM e)
        {
            this.Xmin = e.Xmin;
            this.Ymin = e.Ymin;
            this.Xmax = e.Xmax;
            this.Ymax = e.Ymax;
            this.Mmin = e.Mmin;
            this.Mmax = e.Mmax;
            this.HasValue = e.HasValue;
            this.HasValueM = e.HasValueM;
        }
        internal void Include(SHPPoint p)
        {
            this.Include(p.X, p.Y);
            this.HasValue = true;
        }
        /// <summary>
        /// Widens both ranges; each one seeds itself the first time it receives a value.
        /// </summary>
        internal void Include(SHPPointM p)
        {
            this.Include(p.X, p.Y);
            this.HasValue = true;
            this.IncludeM(p.M);
            this.HasValueM = true;
        }
        /// <summary>
        /// Merges only the XY part of a plain box. The M range and its flag are left unchanged.
        /// </summary>
        internal void Include(SHPBoundingBox b)
        {
            if (b.HasValue)
            {
                this.Include(b.Xmin, b.Ymin);
                this.HasValue = true;
                this.Include(b.Xmax, b.Ymax);
            }
        }
        /// <summary>
        /// XY and M are merged separately, each only when the source has that part. Both follow the
        /// same order of seed, set flag, widen.
        /// </summary>
        internal void Include(SHPBoundingBoxM b)
        {
            if (b.HasValue)
            {
                this.Include(b.Xmin, b.Ymin);
                this.HasValue = true;
                this.Include(b.Xmax, b.Ymax);
            }
            if (b.HasValueM)
            {
                this.IncludeM(b.Mmin);
                this.HasValueM = true;
                this.IncludeM(b.Mmax);
            }
        }
        private void Include(double pX, double pY)
        {
            if (!this.HasValue)
            {
                this.Xmin = pX;
                this.Xmax = pX;
                this.Ymin = pY;
                this.Ymax = pY;
                return;
            }

            this.Xmin = Math.Min(this.Xmin, pX);
            this.Xmax = Math.Max(this.Xmax, pX);
            this.Ymin = Math.Min(this.Ymin, pY);
            this.Ymax = Math.Max(this.Ymax, pY);
        }
        /// <summary>
        /// Same seed-or-widen rule as the XY helper, for a single M value. The caller sets
        /// HasValueM.
        /// </summary>
        private void IncludeM(double pM)
        {
            if (!this.HasValueM)
            {
                this.Mmin = pM;
                this.Mmax = pM;
                return;
            }

            this.Mmin = Math.Min(this.Mmin, pM);
            this.Mmax = Math.Max(this.Mmax, pM);
        }
        /// <summary>
        /// Six doubles: the XY minimum and maximum, plus the M minimum and maximum.
        /// </summary>
        internal static readonly int ByteLength = 48;
    };

    /// <summary>
    /// The widest box; it accepts every point and box type declared here. Each narrower input
    /// contributes only the dimensions it carries and leaves the other flags as they were. The main
    /// header holds one of these, and every UpdateBox accumulates into one.
    /// </summary>
    [Serializable()]
    internal sealed class SHPBoundingBoxZ
    {
        internal double Xmin { get; set; }
        internal double Ymin { get; set; }
        internal double Xmax { get; set; }
        internal double Ymax { get; set; }
        internal double Zmin { get; set; }
        internal double Zmax { get; set; }
        internal double Mmin { get; set; }
        internal double Mmax { get; set; }
        internal bool HasValue { get; private set; }
        internal bool HasValueZ { get; private set; }
        internal bool HasValueM { get; private set; }

        internal SHPBoundingBoxZ()
        {
            this.Xmin = 0.0;
            this.Ymin = 0.0;
            this.Xmax = 0.0;
            this.Ymax = 0.0;
            this.Zmin = 0.0;
            this.Zmax = 0.0;
            this.Mmin = 0.0;
            this.Mmax = 0.0;
            this.HasValue = false;
            this.HasValueZ = false;
            this.HasValueM = false;
        }
        internal SHPBoundingBoxZ(SHPBoundingBoxZ e)
        {
            this.Xmin = e.Xmin;
            this.Ymin = e.Ymin;
            this.Xmax = e.Xmax;
            this.Ymax = e.Ymax;
            this.Zmin = e.Zmin;
            this.Zmax = e.Zmax;
            this.Mmin = e.Mmin;
            this.Mmax = e.Mmax;
            this.HasValue = e.HasValue;
            this.HasValueZ = e.HasValueZ;
            this.HasValueM = e.HasValueM;
        }
        internal void Include(SHPPoint p)
        {
            this.Include(p.X, p.Y);
            this.HasValue = true;
        }
        internal void Include(SHPPointM p)
        {
            this.Include(p.X, p.Y);
            this.HasValue = true;
            this.IncludeM(p.M);
            this.HasValueM = true;
        }
        /// <summary>
        /// The only point type that fills all three ranges at once: XY, then Z, then M.
        /// </summary>
        internal void Include(SHPPointZ p)
        {
            this.Include(p.X, p.Y);
            this.HasValue = true;
            this.IncludeZ(p.Z);
            this.HasValueZ = true;
            this.IncludeM(p.M);
            this.HasValueM = true;
        }
        internal void Include(SHPBoundingBox b)
        {
            if (b.HasValue)
            {
                this.Include(b.Xmin, b.Ymin);
                this.HasValue = true;
                this.Include(b.Xmax, b.Ymax);
            }
        }
        /// <summary>
        /// XY and M are merged when present; Z and its flag are not touched.
        /// </summary>
        internal void Include(SHPBoundingBoxM b)
        {
            if (b.HasValue)
            {
                this.Include(b.Xmin, b.Ymin);
                this.HasValue = true;
                this.Include(b.Xmax, b.Ymax);
            }
            if (b.HasValueM)
            {
                this.IncludeM(b.Mmin);
                this.HasValueM = true;
                this.IncludeM(b.Mmax);
            }
        }
        /// <summary>
        /// Three independent merges. A source with XY but no Z contributes nothing to Zmin or Zmax.
        /// </summary>
        internal void Include(SHPBoundingBoxZ b)
        {
            if (b.HasValue)
            {
                this.Include(b.Xmin, b.Ymin);
                this.HasValue = true;
                this.Include(b.Xmax, b.Ymax);
            }
            if (b.HasValueM)
            {
                this.IncludeM(b.Mmin);
                this.HasValueM = true;
                this.IncludeM(b.Mmax);
            }
            if (b.HasValueZ)
            {
                this.IncludeZ(b.Zmin);
                this.HasValueZ = true;
                this.IncludeZ(b.Zmax);
            }
        }
        private void Include(double pX, double pY)
        {
            if (!this.HasValue)
            {
                this.Xmin = pX;
                this.Xmax = pX;
                this.Ymin = pY;
                this.Ymax = pY;
                return;
            }

            this.Xmin = Math.Min(this.Xmin, pX);
            this.Xmax = Math.Max(this.Xmax, pX);
            this.Ymin = Math.Min(this.Ymin, pY);
            this.Ymax = Math.Max(this.Ymax, pY);
        }
        private void IncludeM(double pM)
        {
            if (!this.HasValueM)
            {
                this.Mmin = pM;
                this.Mmax = pM;
                return;
            }

            this.Mmin = Math.Min(this.Mmin, pM);
            this.Mmax = Math.Max(this.Mmax, pM);
        }
        /// <summary>
        /// Same seed-or-widen rule for Z. The caller sets HasValueZ.
        /// </summary>
        private void IncludeZ(double pZ)
        {
            if (!this.HasValueZ)
            {
                this.Zmin = pZ;
                this.Zmax = pZ;
                return;
            }

            this.Zmin = Math.Min(this.Zmin, pZ);
            this.Zmax = Math.Max(this.Zmax, pZ);
        }
        /// <summary>
        /// Eight doubles: the minimum and maximum for X, Y, Z and M.
        /// </summary>
        internal static readonly int ByteLength = 64;
    };

    /// <summary>
    /// FileCode and Version have private setters, so only the default constructor fixes them and
    /// the copy constructor carries them over. FileLength starts at 0, ShapeType starts as
    /// NullShape, and the box starts empty, for the caller to fill.
    /// </summary>
    [Serializable()]
    internal sealed class SHPMainFileHeader
    {
        internal int FileCode { get; private set; }
        internal int FileLength { get; set; }
        internal int Version { get; private set; }
        internal SHPShapeType ShapeType { get; set; }
        internal SHPBoundingBoxZ BoundingBox { get; set; }

        internal SHPMainFileHeader()
        {
            this.FileCode = 9994;
            this.FileLength = 0;
            this.Version = 1000;
            this.ShapeType = SHPShapeType.NullShape;
            this.BoundingBox = new SHPBoundingBoxZ();
        }
        /// <summary>
        /// Builds a new box instead of sharing one, so widening the copy's extent leaves the
        /// source's untouched.
        /// </summary>
        internal SHPMainFileHeader(SHPMainFileHeader e)
        {
            this.FileCode = e.FileCode;
            this.FileLength = e.FileLength;
            this.Version = e.Version;
            this.ShapeType = e.ShapeType;
            this.BoundingBox = new SHPBoundingBoxZ(e.BoundingBox);
        }
        /// <summary>
        /// Fixed size of the main header in bytes.
        /// </summary>
        internal static readonly int ByteLength = 100;
    };

    /// <summary>
    /// ContentLength holds the contents size in 16-bit words, as SHPRecord computes it. ByteLength
    /// 8 covers the two ints.
    /// </summary>
    [Serializable()]
    internal sealed class SHPRecordHeader
    {
        internal int RecordNumber { get; set; }
        internal int ContentLength { get; set; }

        internal SHPRecordHeader()
        {
            this.RecordNumber = 0;
            this.ContentLength = 0;
        }
        internal SHPRecordHeader(SHPRecordHeader e)
        {
            this.RecordNumber = e.RecordNumber;
            this.ContentLength = e.ContentLength;
        }
        internal static readonly int ByteLength = 8;
    };

    /// <summary>
    /// Base of all record contents. It carries the ShapeType tag, and the default constructor uses
    /// NullShape. The static ByteLength of 4 is inherited, and every GetLengthInBytes override
    /// below starts its sum from it.
    /// </summary>
    [Serializable()]
    internal abstract class SHPRecordContents
    {
        internal SHPShapeType ShapeType { get; set; }
        protected SHPRecordContents()
        {
            this.ShapeType = SHPShapeType.NullShape;
        }
        protected SHPRecordContents(SHPShapeType st)
        {
            this.ShapeType = st;
        }
        protected SHPRecordContents(SHPRecordContents e)
        {
            this.ShapeType = e.ShapeType;
        }

        /// <summary>
        /// Each subclass must report its encoded size, merge its extent into a shared box, and
        /// dispatch to its own writer method.
        /// </summary>
        abstract internal int GetLengthInBytes();
        abstract internal void UpdateBox(SHPBoundingBoxZ box);
        abstract internal void Write(ShpWriter w);

        internal static readonly int ByteLength = 4;
    };

    [Serializable()]
    internal sealed class NullShape : SHPRecordContents
    {
        internal NullShape()
            : base(SHPShapeType.NullShape)
        {
        }
        internal NullShape(NullShape e)
            : base(e)
        {
        }
        /// <summary>
        /// A null shape is only the 4-byte base, so its record ContentLength is 2.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            return ByteLength;
        }
        /// <summary>
        /// Null records leave the accumulated extent unchanged.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            // Do Nothing.
        }
        internal override void Write(ShpWriter w)
        {
            w.WriteNullShape(this);
        }
    };

    /// <summary>
    /// Single XY point: 4 + 16 = 20 bytes per contents, with no Box cache.
    /// </summary>
    [Serializable()]
    internal sealed class Point : SHPRecordContents
    {
        internal SHPPoint Point2D { get; set; }
        internal Point()
            : base(SHPShapeType.Point)
        {
            this.Point2D = new SHPPoint();
        }
        internal Point(Point e)
            : base(e)
        {
            this.Point2D = new SHPPoint(e.Point2D);
        }
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPPoint.ByteLength;
            return returnValue;
        }
        /// <summary>
        /// Nothing is cached here, so the point is merged directly each time.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            box.Include(this.Point2D);
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePoint(this);
        }
    };

    /// <summary>
    /// Set of XY points with a cached XY box. Points may be null, which counts as zero points.
    /// </summary>
    [Serializable()]
    internal sealed class MultiPoint : SHPRecordContents
    {
        internal SHPBoundingBox Box { get; set; }
        internal SHPPoint[] Points { get; set; }

        internal MultiPoint()
            : base(SHPShapeType.MultiPoint)
        {
            this.Box = new SHPBoundingBox();
            this.Points = null;
        }
        /// <summary>
        /// Makes a deep copy: each point is a new object. A null Points stays null instead of
        /// becoming an empty array.
        /// </summary>
        internal MultiPoint(MultiPoint e)
            : base(e)
        {
            this.Box = new SHPBoundingBox(e.Box);
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPoint[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPoint(e.Points[index]);
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;
                else
                    return 0;
            }
        }
        /// <summary>
        /// Sums 4 + 32 + 4 + 16 per point. Three points give 4 + 32 + 4 + 48 = 88; a null Points
        /// gives 40.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += SHPPoint.ByteLength * this.Points.Length;
            }
            return returnValue;
        }
        /// <summary>
        /// Replaces Box with a fresh one so no earlier extent survives. A null or empty Points
        /// leaves HasValue false.
        /// </summary>
        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBox();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPoint p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        /// <summary>
        /// With a null Points nothing is merged, even if Box was filled by assignment. Otherwise
        /// the cached Box is used as is, so points changed after ComputeBox are not reflected until
        /// it runs again. Without a cache, each point is merged one by one.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPoint p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WriteMultiPoint(this);
        }
    };

    /// <summary>
    /// Parts is an int array stored beside the XY points, with a cached XY box. Either array may be
    /// null.
    /// </summary>
    [Serializable()]
    internal sealed class PolyLine : SHPRecordContents
    {
        internal SHPBoundingBox Box { get; set; }
        internal int[] Parts { get; set; }
        internal SHPPoint[] Points { get; set; }

        internal PolyLine()
            : base(SHPShapeType.PolyLine)
        {
            this.Box = new SHPBoundingBox();
            this.Parts = null;
            this.Points = null;
        }
        /// <summary>
        /// Parts values and points are copied element by element into new arrays. Null arrays stay
        /// null.
        /// </summary>
        internal PolyLine(PolyLine e)
            : base(e)
        {
            this.Box = new SHPBoundingBox(e.Box);
            if (!ReferenceEquals(e.Parts, null))
            {
                this.Parts = new int[e.Parts.Length];
                for (int index = 0; index < e.Parts.Length; index++)
                    this.Parts[index] = e.Parts[index];
            }
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPoint[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPoint(e.Points[index]);
            }
        }
        internal int NumParts
        {
            get
            {
                if (!ReferenceEquals(this.Parts, null))
                    return this.Parts.Length;

                return 0;
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;

                return 0;
            }
        }
        /// <summary>
        /// Sums 4 + 32 + 4 + 4, then 4 per part and 16 per point. Two parts and five points give 44
        /// + 8 + 80 = 132; both arrays null give 44.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            returnValue += 4;
            if (!ReferenceEquals(this.Parts, null))
            {
                returnValue += 4 * this.Parts.Length;
            }
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += SHPPoint.ByteLength * this.Points.Length;
            }
            return returnValue;
        }

        /// <summary>
        /// Only Points feeds the box; Parts plays no role in the extent.
        /// </summary>
        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBox();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPoint p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        /// <summary>
        /// Uses the same cache-or-walk rule as MultiPoint. An empty Points with no cache merges
        /// nothing.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPoint p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePolyLine(this);
        }
    };

    /// <summary>
    /// Same layout, sizing and box logic as PolyLine. Only the ShapeType tag and the writer call
    /// differ.
    /// </summary>
    [Serializable()]
    internal sealed class Polygon : SHPRecordContents
    {
        internal SHPBoundingBox Box { get; set; }
        internal int[] Parts { get; set; }
        internal SHPPoint[] Points { get; set; }

        internal Polygon()
            : base(SHPShapeType.Polygon)
        {
            this.Box = new SHPBoundingBox();
            this.Parts = null;
            this.Points = null;
        }
        internal Polygon(Polygon e)
            : base(e)
        {
            this.Box = new SHPBoundingBox(e.Box);
            if (!ReferenceEquals(e.Parts, null))
            {
                this.Parts = new int[e.Parts.Length];
                for (int index = 0; index < e.Parts.Length; index++)
                    this.Parts[index] = e.Parts[index];
            }
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPoint[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPoint(e.Points[index]);
            }
        }
        internal int NumParts
        {
            get
            {
                if (!ReferenceEquals(this.Parts, null))
                    return this.Parts.Length;

                return 0;
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;

                return 0;
            }
        }
        /// <summary>
        /// One part and four points give 44 + 4 + 64 = 112.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            returnValue += 4;
            if (!ReferenceEquals(this.Parts, null))
            {
                returnValue += 4 * this.Parts.Length;
            }
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += SHPPoint.ByteLength * this.Points.Length;
            }
            return returnValue;
        }

        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBox();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPoint p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPoint p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePolygon(this);
        }
    }

    /// <summary>
    /// Single point with a measure: 4 + 24 = 28 bytes.
    /// </summary>
    [Serializable()]
    internal sealed class PointM : SHPRecordContents
    {
        internal SHPPointM Point { get; set; }

        internal PointM()
            : base(SHPShapeType.PointM)
        {
            this.Point = new SHPPointM();
        }
        internal PointM(PointM e)
            : base(e)
        {
            this.Point = new SHPPointM(e.Point);
        }
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPPointM.ByteLength;
            return returnValue;
        }
        /// <summary>
        /// Widens XY and M in the shared box; Z is left as it was.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            box.Include(this.Point);
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePointM(this);
        }
    };

    /// <summary>
    /// Set of measured points with an XY-and-M box cache.
    /// </summary>
    [Serializable()]
    internal sealed class MultiPointM : SHPRecordContents
    {
        internal SHPBoundingBoxM Box { get; set; }
        internal SHPPointM[] Points { get; set; }

        internal MultiPointM()
            : base(SHPShapeType.MultiPointM)
        {
            this.Box = new SHPBoundingBoxM();
            this.Points = null;
        }
        internal MultiPointM(MultiPointM e)
            : base(e)
        {
            this.Box = new SHPBoundingBoxM(e.Box);
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPointM[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPointM(e.Points[index]);
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;
                else
                    return 0;
            }
        }
        /// <summary>
        /// Adds 4, 32 and 4, then 16 per XY pair, 16 for the M range, then 8 per measure. Two
        /// points give 4 + 32 + 4 + 32 + 16 + 16 = 104. A null Points leaves 56.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += SHPPoint.ByteLength * this.Points.Length;
            }
            returnValue += 16;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 8 * this.Points.Length;
            }
            return returnValue;
        }
        /// <summary>
        /// Each measured point fills both the XY and M ranges, so a non-empty array leaves both
        /// flags set.
        /// </summary>
        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBoxM();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPointM p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        /// <summary>
        /// The cache is used only when both XY and M are set. A box filled with plain XY alone
        /// falls back to walking the points, so M still reaches the shared box.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValueM && this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPointM p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WriteMultiPointM(this);
        }
    };

    /// <summary>
    /// Like PolyLine, but each point carries a measure and the cache is an SHPBoundingBoxM.
    /// </summary>
    [Serializable()]
    internal sealed class PolyLineM : SHPRecordContents
    {
        internal SHPBoundingBoxM Box { get; set; }
        internal int[] Parts { get; set; }
        internal SHPPointM[] Points { get; set; }

        internal PolyLineM()
            : base(SHPShapeType.PolyLineM)
        {
            this.Box = new SHPBoundingBoxM();
            this.Parts = null;
            this.Points = null;
        }
        internal PolyLineM(PolyLineM e)
            : base(e)
        {
            this.Box = new SHPBoundingBoxM(e.Box);
            if (!ReferenceEquals(e.Parts, null))
            {
                this.Parts = new int[e.Parts.Length];
                for (int index = 0; index < e.Parts.Length; index++)
                    this.Parts[index] = e.Parts[index];
            }
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPointM[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPointM(e.Points[index]);
            }
        }
        internal int NumParts
        {
            get
            {
                if (!ReferenceEquals(this.Parts, null))
                    return this.Parts.Length;

                return 0;
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;

                return 0;
            }
        }
        /// <summary>
        /// Sums 44 fixed bytes, 4 per part, 16 per XY pair, a 16-byte block, and 8 per measure. Two
        /// parts and five points give 44 + 8 + 80 + 16 + 40 = 188; both arrays null give 60.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            returnValue += 4;
            if (!ReferenceEquals(this.Parts, null))
            {
                returnValue += 4 * this.Parts.Length;
            }
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 16 * this.Points.Length;
            }
            returnValue += 16;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 8 * this.Points.Length;
            }
            return returnValue;
        }

        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBoxM();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPointM p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        /// <summary>
        /// Same rule as MultiPointM: the cache is used only when both XY and M are set, and the
        /// points are walked otherwise.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValueM && this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPointM p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePolyLineM(this);
        }
    };

    /// <summary>
    /// Same layout, sizing and box logic as PolyLineM. Only the ShapeType tag and the writer call
    /// differ.
    /// </summary>
    [Serializable()]
    internal sealed class PolygonM : SHPRecordContents
    {
        internal SHPBoundingBoxM Box { get; set; }
        internal int[] Parts { get; set; }
        internal SHPPointM[] Points { get; set; }

        internal PolygonM()
            : base(SHPShapeType.PolygonM)
        {
            this.Box = new SHPBoundingBoxM();
            this.Parts = null;
            this.Points = null;
        }
        internal PolygonM(PolygonM e)
            : base(e)
        {
            this.Box = new SHPBoundingBoxM(e.Box);
            if (!ReferenceEquals(e.Parts, null))
            {
                this.Parts = new int[e.Parts.Length];
                for (int index = 0; index < e.Parts.Length; index++)
                    this.Parts[index] = e.Parts[index];
            }
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPointM[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPointM(e.Points[index]);
            }
        }
        internal int NumParts
        {
            get
            {
                if (!ReferenceEquals(this.Parts, null))
                    return this.Parts.Length;

                return 0;
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;

                return 0;
            }
        }
        /// <summary>
        /// One part and four points give 44 + 4 + 64 + 16 + 32 = 160.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            returnValue += 4;
            if (!ReferenceEquals(this.Parts, null))
            {
                returnValue += 4 * this.Parts.Length;
            }
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 16 * this.Points.Length;
            }
            returnValue += 16;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 8 * this.Points.Length;
            }
            return returnValue;
        }
        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBoxM();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPointM p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValueM && this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPointM p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePolygonM(this);
        }
    };

    /// <summary>
    /// Single point with Z and M: 4 + 32 = 36 bytes.
    /// </summary>
    [Serializable()]
    internal sealed class PointZ : SHPRecordContents
    {
        internal SHPPointZ Point { get; set; }

        internal PointZ()
            : base(SHPShapeType.PointZ)
        {
            this.Point = new SHPPointZ();
        }
        internal PointZ(PointZ e)
            : base(e)
        {
            this.Point = new SHPPointZ(e.Point);
        }
        internal override int GetLengthInBytes()
        {
            int returnValue = ByteLength;
            returnValue += SHPPointZ.ByteLength;
            return returnValue;
        }
        /// <summary>
        /// The only UpdateBox here that widens all of XY, Z and M from one value.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            box.Include(this.Point);
        }
        internal override void Write(ShpWriter w)
        {
            w.WritePointZ(this);
        }
    };

    /// <summary>
    /// Set of points with Z and M, cached in a full SHPBoundingBoxZ.
    /// </summary>
    [Serializable()]
    internal sealed class MultiPointZ : SHPRecordContents
    {
        internal SHPBoundingBoxZ Box { get; set; }
        internal SHPPointZ[] Points { get; set; }

        internal MultiPointZ()
            : base(SHPShapeType.MultiPointZ)
        {
            this.Box = new SHPBoundingBoxZ();
            this.Points = null;
        }
        internal MultiPointZ(MultiPointZ e)
            : base(e)
        {
            this.Box = new SHPBoundingBoxZ(e.Box);
            if (!ReferenceEquals(e.Points, null))
            {
                this.Points = new SHPPointZ[e.Points.Length];
                for (int index = 0; index < e.Points.Length; index++)
                    this.Points[index] = new SHPPointZ(e.Points[index]);
            }
        }
        internal int NumPoints
        {
            get
            {
                if (!ReferenceEquals(this.Points, null))
                    return this.Points.Length;
                else
                    return 0;
            }
        }
        /// <summary>
        /// Adds 4, 32 and 4, then 16 per XY pair, then a 16-byte range plus 8 per value, twice, for
        /// Z and M. Two points give 4 + 32 + 4 + 32 + 16 + 16 + 16 + 16 = 136.
        /// </summary>
        internal override int GetLengthInBytes()
        {
            // With a null Points only the fixed parts remain: 4 + 32 + 4 + 16 + 16 = 72.
            int returnValue = ByteLength;
            returnValue += SHPBoundingBox.ByteLength;
            returnValue += 4;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 16 * this.Points.Length;
            }
            returnValue += 16;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 8 * this.Points.Length;
            }
            returnValue += 16;
            if (!ReferenceEquals(this.Points, null))
            {
                returnValue += 8 * this.Points.Length;
            }
            return returnValue;
        }
        /// <summary>
        /// Each SHPPointZ sets all three flags, so a non-empty array gives a complete cache.
        /// </summary>
        internal void ComputeBox()
        {
            this.Box = new SHPBoundingBoxZ();

            if (ReferenceEquals(this.Points, null))
                return;

            foreach (SHPPointZ p in this.Points)
            {
                this.Box.Include(p);
            }
        }
        /// <summary>
        /// The cache is used only when XY, Z and M are all set. A Box filled some other way falls
        /// back to the points, so every dimension still reaches the shared box.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if (ReferenceEquals(this.Points, null))
                return;

            if (this.Box.HasValueZ && this.Box.HasValueM && this.Box.HasValue)
            {
                box.Include(this.Box);
            }
            else
            {
                foreach (SHPPointZ p in this.Points)
                {
                    box.Include(p);
                }
            }
        }
        internal override void Write(ShpWriter w)
        {
            w.WriteMultiPointZ(this);
        }
    }
}
