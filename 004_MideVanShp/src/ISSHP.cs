/*
 * Builds a shapefile set in memory (geometry records, an index of record offsets, and a dBase
 * attribute table) and writes the three files side by side. ShpData drives everything: AddField*
 * calls define the attribute columns, each AddShape call appends one geometry with its attribute
 * row and updates header lengths, bounding boxes, index offsets and record counts, and Save opens
 * the three files and hands writers to Write. The Z geometry classes report their own serialized
 * size and merge their extents into a header box, while each Dbf field type knows its width and
 * how to pull its value out of DbfTable and pass it to DbfWriter. Main and index file lengths and
 * offsets are kept in 16-bit words, so byte counts are halved wherever they are added.
 */
using System;
using System.IO;

using MideVan.Geo;

namespace MideVan.Shp
{
	#region SHP definitions
	#region SHPGeometryTypes

	/// <summary>
	/// Polyline with Z and M values: Parts holds one int per part and Points holds every vertex,
	/// while Box holds the extent once ComputeBox has run.
	/// </summary>
	[Serializable]
    internal sealed class PolyLineZ : SHPRecordContents
	{
        internal SHPBoundingBoxZ Box { get; set; }
        internal int[] Parts          { get; set; }
        internal SHPPointZ[] Points   { get; set; }

        /// <summary>
        /// An empty shape has no parts or points, so NumParts and NumPoints read 0 and
        /// GetLengthInBytes adds only the fixed-size fields.
        /// </summary>
        internal PolyLineZ() : base(SHPShapeType.PolyLineZ)
		{
			Box    = new SHPBoundingBoxZ();
			Parts  = null;
			Points = null;
		}
		
		/// <summary>
		/// Deep copy: the box and every point are built anew and the part array is copied element
		/// by element, so changing the copy leaves the source untouched; null arrays stay null.
		/// </summary>
		internal PolyLineZ(PolyLineZ e) : base(e)
		{
			Box = new SHPBoundingBoxZ(e.Box);
            if(!Object.ReferenceEquals(e.Parts, null))
            {
                Parts = new int[e.Parts.Length];
                for(int i = 0; i < e.Parts.Length; i++)
                {
                    Parts[i] = e.Parts[i];
                }
            }
			if(!Object.ReferenceEquals(e.Points, null))
			{
				Points = new SHPPointZ[e.Points.Length];
				for(int i = 0; i < e.Points.Length; i++)
				{
					Points[i] = new SHPPointZ(e.Points[i]);
				}
			}
		}

        /// <summary>
        /// A null Parts array counts as zero parts instead of throwing.
        /// </summary>
        internal int NumParts
        {
            get
            {
                if(!Object.ReferenceEquals(Parts, null))
                {
                    return Parts.Length;
                }
                return 0;
            }
        }

		internal int NumPoints
		{
			get
			{
				if(!Object.ReferenceEquals(Points, null))
				{
					return Points.Length;
				}
				return 0;
			}
		}

		/// <summary>
		/// Sums the serialized size field by field: 32 bytes of XY box, two 4-byte counts, 4 per
		/// part, 16 per XY point, then for Z and then M a 16-byte range plus 8 per point. With 2
		/// parts and 5 points that is 32+4+4+8+80+16+40+16+40 = 240 bytes on top of the base
		/// ByteLength.
		/// </summary>
		internal override int GetLengthInBytes()
		{
			int l = SHPRecordContents.ByteLength;
			l += 32;
            l += 4;
            l += 4;
            if(!Object.ReferenceEquals(Parts, null))
            {
                l += 4 * Parts.Length;
            }
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 16 * Points.Length;
			}
			l += 16;
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 8 * Points.Length;
			}
			l += 16;
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 8 * Points.Length;
			}
			return l;
		}

        /// <summary>
        /// Rebuilds Box from scratch, so stale extents from earlier points are discarded; with no
        /// points the box is left freshly constructed. Call it after changing Points so that
        /// UpdateBox can take its fast path.
        /// </summary>
        internal void ComputeBox()
        {
            Box = new SHPBoundingBoxZ();

            if(Object.ReferenceEquals(Points, null))
            {
                return;
            }

            foreach(SHPPointZ p in Points)
            {
                Box.Include(p);
            }
        }

        /// <summary>
        /// Merges this shape's extent into a header box owned by the caller; a shape with no points
        /// contributes nothing.
        /// </summary>
        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if(Object.ReferenceEquals(Points, null))
            {
                return;
            }

            // The cached Box is only trusted when it reports XY, Z and M values; otherwise, for
            // example when ComputeBox was never called, every point is folded in one by one.
            if(Box.HasValue && Box.HasValueZ && Box.HasValueM)
            {
                box.Include(Box);
            }
            else
            {
                foreach(SHPPointZ p in Points)
                {
                    box.Include(p);
                }
            }
        }
		
		/// <summary>
		/// Each shape type picks its own writer method, so SHPRecord.Write can serialize any
		/// contents without knowing their type.
		/// </summary>
		internal override void Write(ShpWriter w)
		{
			w.WritePolyLineZ(this);
		}
	}

	/// <summary>
	/// Same layout, sizing and box handling as PolyLineZ; only the shape type passed to the base
	/// and the writer method called differ.
	/// </summary>
	[Serializable]
    internal sealed class PolygonZ : SHPRecordContents
	{
        internal SHPBoundingBoxZ Box { get; set; }
        internal int[] Parts        { get; set; }
        internal SHPPointZ[] Points { get; set; }

        internal PolygonZ() : base(SHPShapeType.PolygonZ)
		{
			Box    = new SHPBoundingBoxZ();
			Parts  = null;
			Points = null;
		}
		
		internal PolygonZ(PolygonZ e) : base(e)
		{
			Box = new SHPBoundingBoxZ(e.Box);
            if(!Object.ReferenceEquals(e.Parts, null))
            {
                Parts = new int[e.Parts.Length];
                for(int i = 0; i < e.Parts.Length; i++)
                {
                    Parts[i] = e.Parts[i];
                }
            }
			if(!Object.ReferenceEquals(e.Points, null))
			{
				Points = new SHPPointZ[e.Points.Length];
				for(int i = 0; i < e.Points.Length; i++)
				{
					Points[i] = new SHPPointZ(e.Points[i]);
				}
			}
		}

        internal int NumParts
        {
            get
            {
                if(!Object.ReferenceEquals(Parts, null))
                {
                    return Parts.Length;
                }
                return 0;
            }
        }

		internal int NumPoints
		{
			get
			{
				if(!Object.ReferenceEquals(Points, null))
				{
					return Points.Length;
				}
				return 0;
			}
		}

		/// <summary>
		/// Identical byte count to PolyLineZ: box, two counts, part indices, then XY, Z and M
		/// blocks sized by the point count.
		/// </summary>
		internal override int GetLengthInBytes()
		{
			int l = SHPRecordContents.ByteLength;
			l += 32;
            l += 4;
            l += 4;
            if(!Object.ReferenceEquals(Parts, null))
            {
                l += 4 * Parts.Length;
            }
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 16 * Points.Length;
			}
			l += 16;
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 8 * Points.Length;
			}
            l += 16;
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 8 * Points.Length;
			}
			return l;
		}

        internal void ComputeBox()
        {
            Box = new SHPBoundingBoxZ();

            if(Object.ReferenceEquals(Points, null))
            {
                return;
            }

            foreach(SHPPointZ p in Points)
            {
                Box.Include(p);
            }
        }

        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if(Object.ReferenceEquals(Points, null))
            {
                return;
            }

            if(Box.HasValue && Box.HasValueZ && Box.HasValueM)
            {
                box.Include(Box);
            }
            else
            {
                foreach(SHPPointZ p in Points)
                {
                    box.Include(p);
                }
            }
        }

		internal override void Write(ShpWriter w)
		{
			w.WritePolygonZ(this);
		}
	}

	/// <summary>
	/// Like PolygonZ but with PartTypes, one SHPPartype per entry in Parts, which is sized and
	/// copied alongside it.
	/// </summary>
	[Serializable]
    internal sealed class MultiPatch : SHPRecordContents
	{
        internal SHPBoundingBoxZ Box   { get; set; }
        internal int[] Parts          { get; set; }
        internal SHPPartype[] PartTypes { get; set; }
        internal SHPPointZ[] Points   { get; set; }

        internal MultiPatch() : base(SHPShapeType.MultiPatch)
		{
			Box       = new SHPBoundingBoxZ();
			Parts     = null;
            PartTypes = null;
			Points    = null;
		}
		
		/// <summary>
		/// Copies Parts, PartTypes and Points into new arrays; each array is copied only when the
		/// source has it, so a null array stays null.
		/// </summary>
		internal MultiPatch(MultiPatch e) : base(e)
		{
			Box = new SHPBoundingBoxZ(e.Box);
            if(!Object.ReferenceEquals(e.Parts, null))
            {
                Parts = new int[e.Parts.Length];
                for(int i = 0; i < e.Parts.Length; i++)
                {
                    Parts[i] = e.Parts[i];
                }
            }
            if(!Object.ReferenceEquals(e.PartTypes, null))
            {
                PartTypes = new SHPPartype[e.PartTypes.Length];
                for(int i = 0; i < e.PartTypes.Length; i++)
                {
                    PartTypes[i] = e.PartTypes[i];
                }
            }
			if(!Object.ReferenceEquals(e.Points, null))
			{
				Points = new SHPPointZ[e.Points.Length];
				for(int i = 0; i < e.Points.Length; i++)
				{
					Points[i] = new SHPPointZ(e.Points[i]);
				}
			}
        }

        /// <summary>
        /// Reports the shorter of Parts and PartTypes, and 0 if either is null, so a caller
        /// iterating by NumParts can index both arrays.
        /// </summary>
        internal int NumParts
        {
            get
            {
                if(!Object.ReferenceEquals(Parts, null) && !Object.ReferenceEquals(PartTypes, null))
                {
                    return Math.Min(Parts.Length, PartTypes.Length);
                }
                return 0;
            }
        }

		internal int NumPoints
		{
			get
			{
				if(!Object.ReferenceEquals(Points, null))
				{
					return Points.Length;
				}
				return 0;
			}
		}

		/// <summary>
		/// Adds 4 bytes per part type after the part indices; each array is counted at its full
		/// length, not at NumParts.
		/// </summary>
		internal override int GetLengthInBytes()
		{
			int l = SHPRecordContents.ByteLength;
			l += 32;
            l += 4;
            l += 4;
            if(!Object.ReferenceEquals(Parts, null))
            {
                l += 4 * Parts.Length;
            }
            if(!Object.ReferenceEquals(PartTypes, null))
            {
                l += 4 * PartTypes.Length;
            }
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 16 * Points.Length;
			}
			l += 16;
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 8 * Points.Length;
			}
			l += 16;
			if(!Object.ReferenceEquals(Points, null))
			{
				l += 8 * Points.Length;
			}
			return l;
		}

        internal void ComputeBox()
        {
            Box = new SHPBoundingBoxZ();

            if(Object.ReferenceEquals(Points, null))
            {
                return;
            }

            foreach(SHPPointZ p in Points)
            {
                Box.Include(p);
            }
        }

        internal override void UpdateBox(SHPBoundingBoxZ box)
        {
            if(Object.ReferenceEquals(Points, null))
            {
                return;
            }

            if(Box.HasValue && Box.HasValueZ && Box.HasValueM)
            {
                box.Include(Box);
            }
            else
            {
                foreach(SHPPointZ p in Points)
                {
                    box.Include(p);
                }
            }
        }

		internal override void Write(ShpWriter w)
		{
			w.WriteMultiPatch(this);
		}
	}
	#endregion

	#region SHPRecord
	/// <summary>
	/// One geometry record: a header carrying record number and content length, plus the contents
	/// that write themselves.
	/// </summary>
	[Serializable]
    internal sealed class SHPRecord
	{
        internal SHPRecordHeader Header { get; set; }
        internal SHPRecordContents Contents { get; set; }

		internal SHPRecord()
		{
			Header = null;
			Contents = null;
		}

		/// <summary>
		/// The content length is stored in 16-bit words, e.g. 240 content bytes give 120; c must
		/// not be null since its size is read here.
		/// </summary>
		internal SHPRecord(int rn, SHPRecordContents c)
		{
			Header = new SHPRecordHeader();
			Header.RecordNumber = rn;
			Header.ContentLength = c.GetLengthInBytes() / 2;
			Contents = c;
		}

		internal SHPRecord(SHPRecordHeader h, SHPRecordContents c)
		{
			Header = h;
			Contents = c;
		}

		/// <summary>
		/// Shares the Header and Contents objects with e rather than copying them, so edits through
		/// either record are seen by both.
		/// </summary>
		internal SHPRecord(SHPRecord e)
		{
			Header = e.Header;
			Contents = e.Contents;
		}

		/// <summary>
		/// Converts the stored word count back to bytes and adds the fixed header size; it uses
		/// Header.ContentLength, not a fresh size from Contents.
		/// </summary>
		internal int GetLengthInBytes()
		{
			int l = SHPRecordHeader.ByteLength;
			l += Header.ContentLength * 2;
			return l;
		}

		/// <summary>
		/// The header must precede the contents in the stream, matching the order a reader expects.
		/// </summary>
		internal void Write(ShpWriter w)
		{
			w.WriteRecordHeader(Header);
			Contents.Write(w);
		}
	}
	#endregion

	#region SHXFileHeader
	/// <summary>
	/// Header of the index file; FileLength is in 16-bit words and starts counting the 100-byte
	/// header itself.
	/// </summary>
	[Serializable]
    internal sealed class SHXFileHeader
	{
        /// <summary>
        /// FileCode and Version have private setters, so only the constructors set them and every
        /// header keeps the values given below.
        /// </summary>
        internal int FileCode { get; private set; }
        internal int FileLength { get; set; }
        internal int Version { get; private set; }
        internal SHPShapeType ShapeType { get; set; }
        internal SHPBoundingBoxZ BoundingBox { get; set; }

        /// <summary>
        /// Starts with a null shape type and an empty box; ShpData sets FileLength to 50 words
        /// right after construction.
        /// </summary>
        internal SHXFileHeader()
		{
			FileCode    = 9994;
			FileLength  = 0;
			Version     = 1000;
			ShapeType   = SHPShapeType.NullShape;
			BoundingBox = new SHPBoundingBoxZ();
		}

		internal SHXFileHeader(SHXFileHeader e)
		{
			FileCode    = e.FileCode;
			FileLength  = e.FileLength;
			Version     = e.Version;
			ShapeType   = e.ShapeType;
			BoundingBox = new SHPBoundingBoxZ(e.BoundingBox);
		}

		internal static readonly int ByteLength = 100; // file header is always 100 bytes long
	}
    #endregion

    #region SHXRecord
    /// <summary>
    /// Index entry for one geometry record: where the record starts in the main file and how long
    /// its contents are.
    /// </summary>
    [Serializable]
    internal sealed class SHXRecord
    {
        /// <summary>
        /// Both values are in 16-bit words, as AddShape computes them from the main-file record
        /// sizes.
        /// </summary>
        internal int Offset { get; set; }
        internal int ContentLength { get; set; }

        internal SHXRecord()
        {
            Offset = 0;
            ContentLength = 0;
        }
        internal SHXRecord(SHXRecord e)
        {
            Offset = e.Offset;
            ContentLength = e.ContentLength;
        }

        internal static readonly int ByteLength = 8; // a record is always 8 bytes long
    }
    #endregion

    #region DBFField
    /// <summary>
    /// Base for attribute columns: each subtype reports its dBase type and byte width, writes its
    /// column descriptor, and writes one cell by reading the table.
    /// </summary>
    [Serializable]
    internal abstract class DbfField : System.ICloneable
    {
        internal string Name { get; set; }
        internal abstract DBaseFieldType FieldType { get; }
        internal abstract short ByteLength { get; }

        protected DbfField() : this(String.Empty) { }
        protected DbfField(string n)
        {
            Name = n;
        }
        protected DbfField(DbfField e)
        {
            Name = e.Name;
        }

        internal abstract void WriteDescriptor(DbfWriter w);
        /// <summary>
        /// iShape is the table row key and iField the column position within that row's value
        /// array.
        /// </summary>
        internal abstract void WriteRecord(DbfWriter w, int  iShape, int iField, DbfTable t);

        /// <summary>
        /// Implemented explicitly so the public ICloneable path returns the strongly typed Clone of
        /// the subclass.
        /// </summary>
        object ICloneable.Clone()
        {
            return this.Clone();
        }

        internal abstract DbfField Clone();
    }
    #endregion

    #region DBFFieldString
    /// <summary>
    /// Character column; Width is used as given, unlike the numeric fields, which clamp theirs.
    /// </summary>
    [Serializable]
    internal sealed class DbfString : DbfField
    {
        internal Byte Width { get; set; }

        internal DbfString() : this(String.Empty, 0) { }
        internal DbfString(string n, byte w) : base(n)
        {
            Width = w;
        }
        internal DbfString(DbfString e) : base(e)
        {
            Width = e.Width;
        }

        internal override DBaseFieldType FieldType
        {
            get
            {
                return DBaseFieldType.String;
            }
        }

        internal override short ByteLength
        {
            get
            {
                return Width;
            }
        }

        internal override void WriteDescriptor(DbfWriter w)
        {
            w.WriteStringDescriptor(this);
        }

        /// <summary>
        /// A missing row, missing column or null value reaches the writer as a null string.
        /// </summary>
        internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
        {
            String v = t.ReadStringAttribute(iShape, iField);

            w.WriteStringRecord(iShape, v, Width);
        }

        internal override DbfField Clone()
        {
            return new DbfString(this);
        }
    }
    #endregion

    #region DBFFieldInteger
    /// <summary>
    /// Numeric column whose stored width is clamped when read.
    /// </summary>
    [Serializable]
    internal sealed class DbfInteger : DbfField
    {
        private byte m_w;

        internal DbfInteger() : this(String.Empty, 0) { }
        internal DbfInteger(string n, byte w) : base(n)
        {
            m_w = w;
        }
        internal DbfInteger(DbfInteger e) : base(e)
        {
            m_w = e.m_w;
        }

        internal byte Width
        {
            get
            {
                // Caps the width at 19, so setting 25 reads back as 19; the lower bound is already
                // 0 for a byte.
                byte w = System.Math.Max((byte)0, System.Math.Min(m_w, (byte)19));
                return w;
            }
            set
            {
                m_w = value;
            }
        }

        internal override DBaseFieldType FieldType
        {
            get
            {
                return DBaseFieldType.Integer;
            }
        }

        internal override short ByteLength
        {
            get
            {
                return Width;
            }
        }

        internal override void WriteDescriptor(DbfWriter w)
        {
            w.WriteIntegerDescriptor(this);
        }

        internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
        {
            // Values that are missing or fail to convert to int arrive at the writer as null.
            int? v = t.ReadIntegerAttribute(iShape, iField);

            w.WriteIntegerRecord(iShape, v, Width);
        }

        internal override DbfField Clone()
        {
            return new DbfInteger(this);
        }
    }
    #endregion

    #region DBFFieldDouble
    /// <summary>
    /// Numeric column with a decimal count that is limited by the clamped width.
    /// </summary>
    [Serializable]
    internal sealed class DbfDouble : DbfField
    {
        private byte m_w;
        private byte m_d;

        internal DbfDouble() : this(String.Empty, 0, 0) { }
        internal DbfDouble(string n, byte w, byte d) : base(n)
        {
            m_w = w;
            m_d = d;
        }
        internal DbfDouble(DbfDouble e) : base(e)
        {
            m_w = e.m_w;
            m_d = e.m_d;
        }

        internal byte Width
        {
            get
            {
                byte w = System.Math.Max((byte)0, System.Math.Min(m_w, (byte)19));
                return w;
            }
            set
            {
                m_w = value;
            }
        }

        /// <summary>
        /// Allows at most Width minus 2 decimals and never more than 15: width 10 with 12 requested
        /// gives 8, width 19 with 17 requested gives 15.
        /// </summary>
        internal byte Decimals
        {
            get
            {
                byte aux = (byte)(Width - (byte)2);
                aux = System.Math.Min((byte)15, aux);

                return System.Math.Max((byte)0, System.Math.Min(m_d, aux));
            }
            set
            {
                m_d = value;
            }
        }

        internal override DBaseFieldType FieldType
        {
            get
            {
                return DBaseFieldType.Double;
            }
        }

        internal override short ByteLength
        {
            get
            {
                return Width;
            }
        }

        internal override void WriteDescriptor(DbfWriter w)
        {
            w.WriteDoubleDescriptor(this);
        }

        internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
        {
            double? v = t.ReadDoubleAttribute(iShape, iField);

            w.WriteDoubleRecord(iShape, v, Width, Decimals);
        }

        internal override DbfField Clone()
        {
            return new DbfDouble(this);
        }
    }
    #endregion

    #region DBFFieldBoolean
    /// <summary>
    /// Logical column that always takes one byte.
    /// </summary>
    [Serializable]
    internal sealed class DbfBoolean : DbfField
    {
        internal DbfBoolean() { }
        internal DbfBoolean(string n) : base(n) { }
        internal DbfBoolean(DbfBoolean e) : base(e) { }

        internal override DBaseFieldType FieldType
        {
            get
            {
                return DBaseFieldType.Logical;
            }
        }

        internal override short ByteLength
        {
            get
            {
                return 1;
            }
        }

        internal override void WriteDescriptor(DbfWriter w)
        {
            w.WriteBooleanDescriptor(this);
        }

        internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
        {
            bool? v = t.ReadBooleanAttribute(iShape, iField);

            w.WriteBooleanRecord(iShape, v);
        }

        internal override DbfField Clone()
        {
            return new DbfBoolean(this);
        }
    }
    #endregion

    #region DBFFileHeader
    /// <summary>
    /// dBase header data; HeaderLength and LengthPerRecord are kept current by the ShpData field
    /// methods rather than computed here.
    /// </summary>
    [Serializable]
    internal sealed class DbfFileHeader
    {
        internal byte Year { get; private set; }    // last update - year
        internal byte Month { get; private set; }   // last update - month
        internal byte Day { get; private set; }     // last update - day

        internal int RecordCount { get; set; }    // number of records in the database file

        internal short HeaderLength { get; set; }    // the file header length
        internal short LengthPerRecord { get; set; } // record length, including delete flag

        internal System.Collections.Generic.List<DbfField> Fields { get; private set; }

        /// <summary>
        /// The last-update date comes from the UTC clock when the header is created, not when the
        /// file is saved.
        /// </summary>
        internal DbfFileHeader()
        {
            DateTime now = System.DateTime.UtcNow;

            // The year is stored as an offset from 1900; Convert.ToByte throws OverflowException
            // once that offset no longer fits in a byte.
            Year = System.Convert.ToByte((now.Year - 1900));
            Month = System.Convert.ToByte(now.Month);
            Day = System.Convert.ToByte(now.Day);

            RecordCount = 0;

            HeaderLength = 0;  // we will recalculate later on
            LengthPerRecord = 1; // we will recalculate later on

            Fields = new System.Collections.Generic.List<DbfField>();
        }

        /// <summary>
        /// Every field is cloned so the copy's column list can be changed without affecting the
        /// source.
        /// </summary>
        internal DbfFileHeader(DbfFileHeader e)
        {
            Year = e.Year;
            Month = e.Month;
            Day = e.Day;

            RecordCount = e.RecordCount;

            HeaderLength = e.HeaderLength;
            LengthPerRecord = e.LengthPerRecord;

            Fields = new System.Collections.Generic.List<DbfField>(e.Fields.Count);
            foreach (DbfField f in e.Fields)
            {
                Fields.Add(f.Clone());
            }
        }

        internal static readonly byte Version = 3;
    }
    #endregion

    #region DBFTable
    /// <summary>
    /// Attribute rows keyed by shape number, each an object array indexed by field position; rows
    /// need not be contiguous.
    /// </summary>
    internal sealed class DbfTable
    {
        private System.Collections.Generic.Dictionary<int, object[]> Records { get; set; }

        internal DbfTable()
        {
            Records = new System.Collections.Generic.Dictionary<int, object[]>();
        }

        /// <summary>
        /// Strings are copied via ToString, ints and doubles are boxed again, and any other value,
        /// including booleans and nulls, is copied as the same reference.
        /// </summary>
        internal DbfTable(DbfTable e)
        {
            Records = new System.Collections.Generic.Dictionary<int, object[]>();

            foreach (System.Collections.Generic.KeyValuePair<int, object[]> de in e.Records)
            {
                object[] r = null;
                if (!Object.ReferenceEquals(de.Value, null))
                {
                    r = new object[de.Value.Length];
                    for (int i = 0; i < de.Value.Length; i++)
                    {
                        r[i] = null;

                        if (de.Value[i] is String)
                        {
                            r[i] = de.Value[i].ToString();
                        }
                        else if (de.Value[i] is int)
                        {
                            r[i] = System.Convert.ToInt32(de.Value[i]);
                        }
                        else if (de.Value[i] is double)
                        {
                            r[i] = System.Convert.ToDouble(de.Value[i]);
                        }
                        else
                        {
                            r[i] = de.Value[i];
                        }
                    }
                }
                Records.Add(de.Key, r);
            }
        }

        /// <summary>
        /// Replaces any existing row for the key; a params call with no values stores an empty
        /// array.
        /// </summary>
        internal void SetAttributes(int iShape, params object[] rec)
        {
            Records[iShape] = rec;
        }

        internal object[] GetAttributes(int iShape)
        {
            object[] r = null;
            if (Records.TryGetValue(iShape, out r))
            {
                return r;
            }
            return null;
        }

        /// <summary>
        /// Returns null rather than throwing for an unknown row, a null row, or a field index
        /// outside the row.
        /// </summary>
        internal object ReadAttribute(int iShape, int iField)
        {
            object[] r = null;
            if (!Records.TryGetValue(iShape, out r) || Object.ReferenceEquals(r, null))
            {
                return null;
            }
            if (iField < 0 || iField >= r.Length)
            {
                return null;
            }
            return r[iField];
        }

        internal string ReadStringAttribute(int iShape, int iField)
        {
            object v = ReadAttribute(iShape, iField);
            if (!Object.ReferenceEquals(v, null))
            {
                return v.ToString();
            }
            return null;
        }

        /// <summary>
        /// Converts with Convert.ToInt32, so the string "12" gives 12 and the double 3.5 rounds to
        /// 4, while "abc" or an overflowing value is caught and gives null.
        /// </summary>
        internal int? ReadIntegerAttribute(int iShape, int iField)
        {
            try
            {
                object v = ReadAttribute(iShape, iField);
                if (Object.ReferenceEquals(v, null))
                {
                    return null;
                }
                return System.Convert.ToInt32(v);
            }
            catch (Exception)
            {
                return null;
            }
        }

        internal double? ReadDoubleAttribute(int iShape, int iField)
        {
            try
            {
                object v = ReadAttribute(iShape, iField);
                if (Object.ReferenceEquals(v, null))
                {
                    return null;
                }
                return System.Convert.ToDouble(v);
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Convert.ToBoolean accepts numbers (0 is false) and "True"/"False" strings; other strings
        /// throw inside and yield null.
        /// </summary>
        internal bool? ReadBooleanAttribute(int iShape, int iField)
        {
            try
            {
                object v = ReadAttribute(iShape, iField);
                if (Object.ReferenceEquals(v, null))
                {
                    return null;
                }
                return System.Convert.ToBoolean(v);
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Number of stored rows, which can differ from the header RecordCount if rows were set
        /// directly.
        /// </summary>
        public int Count
        {
            get
            {
                return Records.Count;
            }
        }
    }
    #endregion

    #region Joint
    /// <summary>
    /// Whole shapefile set in memory: main header and records, index header and entries, dBase
    /// header and table, kept consistent by AddShape and the AddField methods.
    /// </summary>
    [Serializable]
    internal sealed class ShpData
    {
        #region Private
        private SHPMainFileHeader                m_shp_mfh;
        private System.Collections.Generic.List<SHPRecord> m_shp_rec;

        private SHXFileHeader                    m_shx_fh;
        private System.Collections.Generic.List<SHXRecord> m_shx_rec;

        private DbfFileHeader                    m_dbf_fh;
        private DbfTable                         m_dbf_tab;
        #endregion

        /// <summary>
        /// Both file lengths start at 50 words, the 100-byte header; the dBase header starts at 33
        /// bytes and each record at 1 byte for the deletion flag.
        /// </summary>
        internal ShpData()
        {
            m_shp_mfh = new SHPMainFileHeader();
            m_shp_rec = new System.Collections.Generic.List<SHPRecord>();

            m_shx_fh  = new SHXFileHeader();
            m_shx_rec = new System.Collections.Generic.List<SHXRecord>();

            m_dbf_fh  = new DbfFileHeader();
            m_dbf_tab = new DbfTable();

            m_shp_mfh.FileLength   = 50;    // 50 words
            m_shx_fh.FileLength    = 50;    // 50 words

            m_dbf_fh.RecordCount   = 0;
            m_dbf_fh.HeaderLength  = 33;    // 32 + const. terminator
            m_dbf_fh.LengthPerRecord = 1;   // incl. del. flag
        }

        /// <summary>
        /// The List copy constructors copy references, so SHPRecord and SHXRecord instances are
        /// shared with e, while the headers and attribute table are copied.
        /// </summary>
        internal ShpData(ShpData e)
        {
            m_shp_mfh = new SHPMainFileHeader(e.m_shp_mfh);
            m_shp_rec = new System.Collections.Generic.List<SHPRecord>(e.m_shp_rec);

            m_shx_fh = new SHXFileHeader(e.m_shx_fh);
            m_shx_rec = new System.Collections.Generic.List<SHXRecord>(e.m_shx_rec);

            m_dbf_fh = new DbfFileHeader(e.m_dbf_fh);
            m_dbf_tab = new DbfTable(e.m_dbf_tab);
        }

        #region Operations
        /// <summary>
        /// Appends a geometry to all three files at once, so shape records, index entries and
        /// attribute rows stay aligned by position.
        /// </summary>
        internal void AddShape(SHPRecordContents c, params object[] rec)
        {
            // Record numbers are 1-based and follow insertion order; the same number is used as
            // the attribute row key.
            SHPRecord r = new SHPRecord(m_shp_rec.Count + 1, c);

            // The main file length grows by the record's header plus contents, in words.
            m_shp_mfh.FileLength += r.GetLengthInBytes() / 2;
            r.Contents.UpdateBox(m_shp_mfh.BoundingBox);
            m_shp_rec.Add(r);

            SHXRecord ro = new SHXRecord();
            // The first record begins right after the 50-word file header.
            if (m_shx_rec.Count <= 0)
            {
                ro.Offset = 50;    // 50 words
            }
            else
            {
                // Each later record starts after the previous one's header and contents: with a
                // first record of 120 content words and a record header of H bytes, the second
                // offset is 50 + H/2 + 120.
                ro.Offset = (m_shx_rec[m_shx_rec.Count - 1].Offset + (SHPRecordHeader.ByteLength / 2)) + m_shx_rec[m_shx_rec.Count - 1].ContentLength;
            }
            ro.ContentLength = r.Header.ContentLength;
            // The main and index headers each get the shape's extent folded into their own box.
            r.Contents.UpdateBox(m_shx_fh.BoundingBox);
            // Each index entry is 8 bytes, so the index file grows by 4 words per shape; after 3
            // shapes it is 62 words.
            m_shx_fh.FileLength += (SHXRecord.ByteLength / 2);
            m_shx_rec.Add(ro);

            // The values in rec should follow the order in which fields were added, since field
            // writers look them up by position.
            m_dbf_tab.SetAttributes(r.Header.RecordNumber, rec);
            m_dbf_fh.RecordCount += 1;
        }

        /// <summary>
        /// Each added column grows the header by a 32-byte descriptor and the record by the field's
        /// width; a 10-char string, an integer asked for with width 25 (clamped to 19) and a
        /// boolean give 129 header bytes and 31 per record.
        /// </summary>
        internal void AddFieldString(string n, byte w)
        {
            DbfString f = new DbfString(n, w);
            m_dbf_fh.Fields.Add(f);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += (short)f.ByteLength;
        }

        internal void AddFieldInteger(string n, byte w)
        {
            DbfInteger f = new DbfInteger(n, w);
            m_dbf_fh.Fields.Add(f);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += (short)f.ByteLength;
        }

        internal void AddFieldDouble(string n, byte w, byte d)
        {
            DbfDouble f = new DbfDouble(n, w, d);
            m_dbf_fh.Fields.Add(f);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += (short)f.ByteLength;
        }

        internal void AddFieldBoolean(string n)
        {
            DbfBoolean f = new DbfBoolean(n);
            m_dbf_fh.Fields.Add(f);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += (short)f.ByteLength;
        }

        /// <summary>
        /// Resets to the same state the constructor sets up; the two must be kept in step.
        /// </summary>
        internal void Clear()
        {
            m_shp_mfh = new SHPMainFileHeader();
            m_shp_rec = new System.Collections.Generic.List<SHPRecord>();

            m_shx_fh = new SHXFileHeader();
            m_shx_rec = new System.Collections.Generic.List<SHXRecord>();

            m_dbf_fh = new DbfFileHeader();
            m_dbf_tab = new DbfTable();

            m_shp_mfh.FileLength = 50;    // 50 words
            m_shx_fh.FileLength = 50;    // 50 words

            m_dbf_fh.RecordCount = 0;

            m_dbf_fh.HeaderLength = 33;    // 32 + const. terminator
            m_dbf_fh.LengthPerRecord = 1;   // incl. del. flag
        }

        /// <summary>
        /// Writes three files that share the base name, e.g. "roads.txt" gives roads.shp, roads.shx
        /// and roads.dbf; existing files are overwritten.
        /// </summary>
        internal void Save(string fn)
        {
            string fps = System.IO.Path.ChangeExtension(fn, ".shp");
            string fpx = System.IO.Path.ChangeExtension(fn, ".shx");
            string fpd = System.IO.Path.ChangeExtension(fn, ".dbf");

            System.IO.FileStream sp = null;
            System.IO.FileStream sx = null;
            System.IO.FileStream sd = null;

            try
            {
                sp = System.IO.File.Open(fps, System.IO.FileMode.Create); ShpWriter wp = new ShpWriter(sp);
                sx = System.IO.File.Open(fpx, System.IO.FileMode.Create); ShxWriter wx = new ShxWriter(sx);
                sd = System.IO.File.Open(fpd, System.IO.FileMode.Create); DbfWriter wd = new DbfWriter(sd);

                Write(wp, wx, wd);
            }
            catch (Exception)
            {
                if (!Object.ReferenceEquals(sp, null)){ sp.Close(); }
                if (!Object.ReferenceEquals(sx, null)){ sx.Close(); }
                if (!Object.ReferenceEquals(sd, null)){ sd.Close(); }
                throw;
            }

            sp.Close();
            sx.Close();
            sd.Close();
        }

        /// <summary>
        /// Writes the files one after another, each header before its records.
        /// </summary>
        private void Write(ShpWriter wp, ShxWriter wx, DbfWriter wd)
        {
            wp.WriteFileHeader(m_shp_mfh);
            foreach (var rec in m_shp_rec)
            {
                rec.Write(wp);
            }

            wx.WriteFileHeader(m_shx_fh);
            foreach (var rec in m_shx_rec)
            {
                wx.WriteRecord(rec);
            }

            wd.WriteFileHeader(m_dbf_fh);
            // The dBase record count passed is the number of geometry records, not the number of
            // stored attribute rows.
            wd.WriteRecords(m_dbf_fh, m_dbf_tab, m_shp_rec.Count);
        }
        #endregion
    }
    #endregion
    #endregion
}
