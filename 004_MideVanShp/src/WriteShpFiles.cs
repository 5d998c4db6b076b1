/*
 * Writes the three parts of a shapefile data set to byte streams. One writer produces the main
 * file header and the shape bodies. A second produces the index header and its 8-byte entries. A
 * third produces the dBase header, the field descriptors and the fixed-width attribute rows. Each
 * writer only appends bytes to the stream it was built with, so the file layout depends entirely
 * on the order of calls: the file header first, then, in the main file, a record header before
 * each shape body. Header counts use big-endian helpers and geometry uses little-endian ones, as
 * in the shapefile layout.
 */
using System;
using System.IO;
using System.Text;
using System.Globalization;

namespace MideVan.Shp
{
    /// <summary>
    /// Questa classe gestisce la scrittura di un file shape
    /// In realta' non si tratta di una vera e propria classe
    /// e' una collezione di metodi tra loro correlati
    /// </summary>
    internal sealed class ShpWriter
    {
        /// <summary>
        /// Questo e' lo stream da utilizzare per trasferire
        /// i dati su un file
        /// </summary>
        private Stream m_sw;
        
        /// <summary>
        /// Metodo di inizializzazione che permette la scrittura
        /// di un file shape
        /// </summary>
        internal ShpWriter() : this(null)
        { 
        }

        /// <summary>
        /// Metodo di inizializzazione che permette la scrittura
        /// di un file shape
        /// </summary>
        internal ShpWriter(Stream sw)
        {
            AsmControl.AsmStatusCheck(this.GetType(), this, true);
            // The stream is stored without any check, and the parameterless constructor passes
            // null here; nothing in this class seeks, flushes or closes it.
            m_sw = sw;
        }

        /// <summary>
        /// Writes eight doubles, 64 bytes in all, in the order X, Y, Z, M with each minimum before
        /// its maximum; the index writer's header uses the same order.
        /// </summary>
        internal void WriteBoundingBox(SHPBoundingBoxZ b)
        {
            ShpHelper.WriteDoubleLe(m_sw, b.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, b.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, b.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, b.Ymax);
            ShpHelper.WriteDoubleLe(m_sw, b.Zmin);
            ShpHelper.WriteDoubleLe(m_sw, b.Zmax);
            ShpHelper.WriteDoubleLe(m_sw, b.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, b.Mmax);
        }
        
        /// <summary>
        /// Produces the 100-byte header: seven big-endian ints (file code, five zeros, file length)
        /// take 28 bytes, version and shape type add 8, and the box adds 64. FileLength is written
        /// as given, so the caller must supply the final total; in the shapefile layout it counts
        /// 16-bit words, so a header alone is 50.
        /// </summary>
        internal void WriteFileHeader(SHPMainFileHeader h)
        {
            ShpHelper.WriteInt32Be(m_sw, h.FileCode);
            // The five ints between the file code and the length are reserved and are always
            // written as zero.
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, h.FileLength);
            ShpHelper.WriteInt32Le(m_sw, h.Version);
            ShpHelper.WriteInt32Le(m_sw, (int)h.ShapeType);
            this.WriteBoundingBox(h.BoundingBox);
        }

        /// <summary>
        /// These 8 bytes precede each shape body. ContentLength is taken as given and must match
        /// the body written next, counted in 16-bit words: a Point body of 4 + 8 + 8 = 20 bytes has
        /// length 10.
        /// </summary>
        internal void WriteRecordHeader(SHPRecordHeader h)
        {
            ShpHelper.WriteInt32Be(m_sw, h.RecordNumber);
            ShpHelper.WriteInt32Be(m_sw, h.ContentLength);
        }

        /// <summary>
        /// A null shape body is only its 4-byte type code.
        /// </summary>
        internal void WriteNullShape(NullShape e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
        }

        internal void WritePoint(Point e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Point2D.X);
            ShpHelper.WriteDoubleLe(m_sw, e.Point2D.Y);
        }

        /// <summary>
        /// Body layout is the type, a 32-byte XY box, the point count, then X,Y pairs; the loop
        /// trusts NumPoints, so Points must hold at least that many entries.
        /// </summary>
        internal void WriteMultiPoint(MultiPoint e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
        }

        /// <summary>
        /// Both counts come before the arrays, and Parts holds one start index per part into
        /// Points. With 1 part and 3 points the body is 4 + 32 + 4 + 4 + 4 + 3 * 16 = 96 bytes, a
        /// content length of 48.
        /// </summary>
        internal void WritePolyLine(PolyLine e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            // The points of all parts are written as one continuous array; parts are told apart
            // only by the indices written above.
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
        }

        /// <summary>
        /// The byte layout is the same as WritePolyLine; only the shape type value, taken from the
        /// object, differs.
        /// </summary>
        internal void WritePolygon(Polygon e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
        }

        /// <summary>
        /// A 20-byte point plus an 8-byte measure makes 28 bytes in all.
        /// </summary>
        internal void WritePointM(PointM e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.X);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.Y);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.M);
        }

        /// <summary>
        /// The measures come after all X,Y pairs as a separate range and array rather than
        /// interleaved with them, so the first part of the body has the same layout as a plain
        /// multipoint.
        /// </summary>
        internal void WriteMultiPointM(MultiPointM e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            // The measure range comes from the shape's box, then one M per point follows in the
            // same order as the X,Y pairs.
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }

        /// <summary>
        /// This is a plain polyline body followed by the M range and the M array; with 1 part and 3
        /// points that is 96 + 16 + 24 = 136 bytes.
        /// </summary>
        internal void WritePolyLineM(PolyLineM e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }

        /// <summary>
        /// The byte layout matches WritePolyLineM.
        /// </summary>
        internal void WritePolygonM(PolygonM e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }

        /// <summary>
        /// Z is written before M here, the same order the array-based Z shapes below use for their
        /// sections.
        /// </summary>
        internal void WritePointZ(PointZ e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.X);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.Y);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.Z);
            ShpHelper.WriteDoubleLe(m_sw, e.Point.M);
        }

        /// <summary>
        /// Three sections follow the count: the X,Y pairs, then the Z range and Z values, then the
        /// M range and M values. Each per-point loop walks Points in the same order, so index i
        /// refers to the same point in every section.
        /// </summary>
        internal void WriteMultiPointZ(MultiPointZ e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Z);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }

        /// <summary>
        /// The Z layout inserts a Z section before the M section; with 1 part and 3 points that is
        /// 96 + (16 + 24) + (16 + 24) = 176 bytes.
        /// </summary>
        internal void WritePolyLineZ(PolyLineZ e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Z);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }

        /// <summary>
        /// The byte layout matches WritePolyLineZ.
        /// </summary>
        internal void WritePolygonZ(PolygonZ e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Z);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }

        /// <summary>
        /// This is like WritePolygonZ, but a PartTypes array is written right after Parts, one
        /// 4-byte entry per part, so both arrays need at least NumParts entries.
        /// </summary>
        internal void WriteMultiPatch(MultiPatch e)
        {
            ShpHelper.WriteInt32Le(m_sw, (int)e.ShapeType);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Ymax);
            ShpHelper.WriteInt32Le(m_sw, e.NumParts);
            ShpHelper.WriteInt32Le(m_sw, e.NumPoints);
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, e.Parts[i]);
            }
            // The part-type loop uses NumParts again, and each entry is cast from its enum to its
            // int code.
            for (int i = 0; i < e.NumParts; i++)
            {
                ShpHelper.WriteInt32Le(m_sw, (int)e.PartTypes[i]);
            }
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].X);
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Y);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Zmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].Z);
            }
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, e.Box.Mmax);
            for (int i = 0; i < e.NumPoints; i++)
            {
                ShpHelper.WriteDoubleLe(m_sw, e.Points[i].M);
            }
        }
    }
    
    /// <summary>
    /// Writes the index file, which shares the main file's 100-byte header layout but holds one
    /// 8-byte entry per shape.
    /// </summary>
    internal sealed class ShxWriter
    {
        private Stream m_sw;
        
        internal ShxWriter() : this(null)
        {
        }

        internal ShxWriter(Stream sw)
        {
            m_sw = sw;
        }

        internal void WriteBoundingBox(SHPBoundingBoxZ b)
        {
            ShpHelper.WriteDoubleLe(m_sw, b.Xmin);
            ShpHelper.WriteDoubleLe(m_sw, b.Ymin);
            ShpHelper.WriteDoubleLe(m_sw, b.Xmax);
            ShpHelper.WriteDoubleLe(m_sw, b.Ymax);
            ShpHelper.WriteDoubleLe(m_sw, b.Zmin);
            ShpHelper.WriteDoubleLe(m_sw, b.Zmax);
            ShpHelper.WriteDoubleLe(m_sw, b.Mmin);
            ShpHelper.WriteDoubleLe(m_sw, b.Mmax);
        }
        
        /// <summary>
        /// This has the same 100-byte layout as the main header. FileLength is written as given; in
        /// 16-bit words it is 50 plus 4 per entry, so 3 shapes give 62.
        /// </summary>
        internal void WriteFileHeader(SHXFileHeader h)
        {
            ShpHelper.WriteInt32Be(m_sw, h.FileCode);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, 0);
            ShpHelper.WriteInt32Be(m_sw, h.FileLength);
            ShpHelper.WriteInt32Le(m_sw, h.Version);
            ShpHelper.WriteInt32Le(m_sw, (int)h.ShapeType);
            this.WriteBoundingBox(h.BoundingBox);
        }

        /// <summary>
        /// Each entry holds two big-endian ints: where the record header starts in the main file,
        /// and the content length written in that record header. In 16-bit words the first record
        /// sits at 50; with a Point length of 10, the next starts at 50 + 4 + 10 = 64.
        /// </summary>
        internal void WriteRecord(SHXRecord r)
        {
            ShpHelper.WriteInt32Be(m_sw, r.Offset);
            ShpHelper.WriteInt32Be(m_sw, r.ContentLength);
        }
    }

    /// <summary>
    /// Writes the dBase attribute table: a fixed header, one 32-byte descriptor per field, a
    /// terminator byte, then one fixed-width row per shape.
    /// </summary>
    internal sealed class DbfWriter
    {
        private Stream m_sw;
        
        internal DbfWriter() : this(null)
        {
        }

        internal DbfWriter(Stream sw)
        {
            m_sw = sw;
        }

        /// <summary>
        /// The fixed part is the version byte, three date bytes, the record count, the header
        /// length, the record length and 20 zero bytes, 32 bytes in all. Each field then adds 32
        /// bytes and 0x0d closes the header. HeaderLength is written as given, so it must equal 32
        /// * (fields + 1) + 1; 3 fields give 129.
        /// </summary>
        internal void WriteFileHeader(DbfFileHeader h)
        {
            m_sw.WriteByte(DbfFileHeader.Version);
            m_sw.WriteByte(h.Year);
            m_sw.WriteByte(h.Month);
            m_sw.WriteByte(h.Day);
            // The record count takes 4 little-endian bytes, and each of the two lengths takes 2.
            ShpHelper.WriteInt32Le(m_sw, h.RecordCount);
            ShpHelper.WriteInt16Le(m_sw, h.HeaderLength);
            ShpHelper.WriteInt16Le(m_sw, h.LengthPerRecord);
            for (int i = 0; i < 20; i++)
            {
                m_sw.WriteByte(0);
            }
            for (int i = 0; i < h.Fields.Count; i++)
            {
                // Each field is handed this writer to emit its own descriptor, so descriptor order
                // follows the Fields list; WriteRecords walks the same list, which keeps columns
                // aligned with descriptors.
                h.Fields[i].WriteDescriptor(this);
            }
            // 0x0d marks the end of the descriptor array in dBase files.
            m_sw.WriteByte(0x0d);
        }

        /// <summary>
        /// Writes nsh rows, which should agree with RecordCount in the header. Each row starts with
        /// a space, the dBase flag for a record that is not deleted, then every field in header
        /// order. LengthPerRecord must therefore be 1 plus the sum of the field widths; widths 10,
        /// 8 and 1 give 20.
        /// </summary>
        internal void WriteRecords(DbfFileHeader h, DbfTable t, int nsh)
        {
            for (int ish = 0; ish < nsh; ish++)
            {
                m_sw.WriteByte((byte)' ');
                for (int ifl = 0; ifl < h.Fields.Count; ifl++)
                {
                    // Each field receives a 1-based row number, its column index and the table.
                    h.Fields[ifl].WriteRecord(this, ish + 1, ifl, t);
                }
            }
            // 0x1a is the dBase end-of-file marker, written once after the last row, and also when
            // nsh is zero.
            m_sw.WriteByte(0x1a);
        }
        
        /// <summary>
        /// Every descriptor has the same 32-byte layout: 10 name bytes, a zero byte, the type
        /// letter, 4 zero bytes, the width, the decimal count and 14 zero bytes, so 10 + 1 + 1 + 4
        /// + 1 + 1 + 14 = 32.
        /// </summary>
        internal void WriteUnknownDescriptor(DbfUnknown e)
        {
            // Names are cut to 10 bytes or padded with zeros, and the zero byte written after them
            // always ends the name, so a 12-character name keeps only its first 10. Encoding.ASCII
            // turns characters outside ASCII into '?'.
            byte[] bname = Encoding.ASCII.GetBytes(e.Name);
            if (bname.Length >= 10)
            {
                for (int i = 0; i < 10; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
            }
            else
            {
                for (int i = 0; i < bname.Length; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
                for (int i = bname.Length; i < 10; i++)
                {
                    m_sw.WriteByte(0);
                }
            }
            m_sw.WriteByte(0);
            // Type letter X is written for fields of unknown type, with the field's own width and
            // a decimal count of 0.
            bname = Encoding.ASCII.GetBytes("X");
            m_sw.WriteByte(bname[0]);
            for (int i = 0; i < 4; i++)
            {
                m_sw.WriteByte(0);
            }
            m_sw.WriteByte(e.Width);
            m_sw.WriteByte(0);
            for (int i = 0; i < 14; i++)
            {
                m_sw.WriteByte(0);
            }
        }

        /// <summary>
        /// For a character ('C') field, the width is the fixed number of bytes that every row
        /// reserves for it.
        /// </summary>
        internal void WriteStringDescriptor(DbfString e)
        {
            byte[] bname = Encoding.ASCII.GetBytes(e.Name);
            if (bname.Length >= 10)
            {
                for (int i = 0; i < 10; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
            }
            else
            {
                for (int i = 0; i < bname.Length; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
                for (int i = bname.Length; i < 10; i++)
                {
                    m_sw.WriteByte(0);
                }
            }
            m_sw.WriteByte(0);
            bname = Encoding.ASCII.GetBytes("C");
            m_sw.WriteByte(bname[0]);
            for (int i = 0; i < 4; i++)
            {
                m_sw.WriteByte(0);
            }
            m_sw.WriteByte(e.Width);
            m_sw.WriteByte(0);
            for (int i = 0; i < 14; i++)
            {
                m_sw.WriteByte(0);
            }
        }

        /// <summary>
        /// Integer fields are numeric ('N') with a decimal count of 0.
        /// </summary>
        internal void WriteIntegerDescriptor(DbfInteger e)
        {
            byte[] bname = Encoding.ASCII.GetBytes(e.Name);
            if (bname.Length >= 10)
            {
                for (int i = 0; i < 10; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
            }
            else
            {
                for (int i = 0; i < bname.Length; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
                for (int i = bname.Length; i < 10; i++)
                {
                    m_sw.WriteByte(0);
                }
            }
            m_sw.WriteByte(0);
            bname = Encoding.ASCII.GetBytes("N");
            m_sw.WriteByte(bname[0]);
            for (int i = 0; i < 4; i++)
            {
                m_sw.WriteByte(0);
            }
            m_sw.WriteByte(e.Width);
            m_sw.WriteByte(0);
            for (int i = 0; i < 14; i++)
            {
                m_sw.WriteByte(0);
            }
        }

        /// <summary>
        /// This uses the same numeric type letter as integers; only the decimal count differs, and
        /// it is taken from the field.
        /// </summary>
        internal void WriteDoubleDescriptor(DbfDouble e)
        {
            byte[] bname = Encoding.ASCII.GetBytes(e.Name);
            if (bname.Length >= 10)
            {
                for (int i = 0; i < 10; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
            }
            else
            {
                for (int i = 0; i < bname.Length; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
                for (int i = bname.Length; i < 10; i++)
                {
                    m_sw.WriteByte(0);
                }
            }
            m_sw.WriteByte(0);
            bname = Encoding.ASCII.GetBytes("N");
            m_sw.WriteByte(bname[0]);
            for (int i = 0; i < 4; i++)
            {
                m_sw.WriteByte(0);
            }
            m_sw.WriteByte(e.Width);
            m_sw.WriteByte(e.Decimals);
            for (int i = 0; i < 14; i++)
            {
                m_sw.WriteByte(0);
            }
        }

        /// <summary>
        /// Logical ('L') fields always get width 1, matching the single byte that
        /// WriteBooleanRecord emits.
        /// </summary>
        internal void WriteBooleanDescriptor(DbfBoolean e)
        {
            byte[] bname = Encoding.ASCII.GetBytes(e.Name);
            if (bname.Length >= 10)
            {
                for (int i = 0; i < 10; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
            }
            else
            {
                for (int i = 0; i < bname.Length; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
                for (int i = bname.Length; i < 10; i++)
                {
                    m_sw.WriteByte(0);
                }
            }
            m_sw.WriteByte(0);
            bname = Encoding.ASCII.GetBytes("L");
            m_sw.WriteByte(bname[0]);
            for (int i = 0; i < 4; i++)
            {
                m_sw.WriteByte(0);
            }
            m_sw.WriteByte(1);
            m_sw.WriteByte(0);
            for (int i = 0; i < 14; i++)
            {
                m_sw.WriteByte(0);
            }
        }

        /// <summary>
        /// Null, empty or whitespace-only values are stored as w spaces, so every row keeps its
        /// fixed width.
        /// </summary>
        internal void WriteStringRecord(int ish, string s, byte w)
        {
            if (string.IsNullOrWhiteSpace(s))
            {
                for (int j = 0; j < w; j++)
                {
                    m_sw.WriteByte((byte)' ');
                }
                return;
            }
            WriteStringAsAscii(s, w);
        }

        /// <summary>
        /// A missing value becomes w spaces; otherwise the integer is printed in plain decimal, so
        /// 42 with w = 5 gives 42 followed by three spaces.
        /// </summary>
        internal void WriteIntegerRecord(int ish, int? i, byte w)
        {
            if (!i.HasValue)
            {
                for (int j = 0; j < w; j++)
                {
                    m_sw.WriteByte((byte)' ');
                }
                return;
            }
            string s = string.Format("{0:D}", i.Value);
            WriteStringAsAscii(s, w);
        }

        /// <summary>
        /// The mask is built from the decimal count: d = 2 gives {0:F2}, so 3.14159 becomes 3.14,
        /// which is then padded to w with spaces. The invariant culture keeps '.' as the decimal
        /// separator whatever the machine's locale.
        /// </summary>
        internal void WriteDoubleRecord(int ish, double? r, byte w, byte d)
        {
            if (!r.HasValue)
            {
                for (int j = 0; j < w; j++)
                {
                    m_sw.WriteByte((byte)' ');
                }
                return;
            }
            StringBuilder mask = new StringBuilder();
            mask.Append("{0:");
            mask.AppendFormat("F{0:D}", d);
            mask.Append("}");
            IFormatProvider ifm = CultureInfo.InvariantCulture;
            string s = string.Format(ifm, mask.ToString(), r.Value);
            WriteStringAsAscii(s, w);
        }

        /// <summary>
        /// Always writes exactly one byte: T for true, and F for both false and a missing value.
        /// </summary>
        internal void WriteBooleanRecord(int ish, bool? b)
        {
            if (!b.HasValue || !(b.Value))
            {
                byte[] bff = Encoding.ASCII.GetBytes("F");
                m_sw.WriteByte(bff[0]);
            }
            else
            {
                byte[] bff = Encoding.ASCII.GetBytes("T");
                m_sw.WriteByte(bff[0]);
            }
        }

        /// <summary>
        /// Left-aligns s in exactly w bytes: shorter text is padded with spaces and longer text is
        /// cut. With w = 6, Florence gives Floren, and Rome gives Rome plus two spaces.
        /// </summary>
        private void WriteStringAsAscii(string s, byte w)
        {
            byte[] bname = Encoding.ASCII.GetBytes(s);
            if (bname.Length < w)
            {
                for (int i = 0; i < bname.Length; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
                for (int i = bname.Length; i < w; i++)
                {
                    m_sw.WriteByte((byte)' ');
                }
            }
            else
            {
                for (int i = 0; i < w; i++)
                {
                    m_sw.WriteByte(bname[i]);
                }
            }
        }
    }
}
