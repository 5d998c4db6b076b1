/*
 * Holds a shapefile set in memory: the shape records, the index entries and the attribute table.
 * It keeps the headers of all three consistent as shapes and fields are added. AddShape adds one
 * shape to all three parts in a single call, updating file lengths, bounding boxes, record numbers
 * and the record count. Save and Load derive the .shp, .shx and .dbf paths from one name, open
 * streams, and pass readers or writers to Write and Read, which handle each header before its
 * records. Read starts with Clear, so loading replaces any earlier content rather than adding to
 * it.
 */
using System;
using System.IO;
using System.Collections.Generic;

namespace MideVan.Shp
{
    [Serializable]
    internal sealed class ShpData
    {
        /// <summary>
        /// Each file has a header object and its records; AddShape keeps one index entry per shape
        /// record and stores attributes under the same record number.
        /// </summary>
        private SHPMainFileHeader m_shp_mfh;
        private List<SHPRecord> m_shp_rec;
        private SHXFileHeader m_shx_fh;
        private List<SHXRecord> m_shx_rec;
        private DbfFileHeader m_dbf_fh;
        private DbfTable m_dbf_tab;

        internal ShpData()
        {
            Clear();
        }

        /// <summary>
        /// Header and table copies come from their copy constructors, and the lists are new List
        /// instances built from the source lists, so adding shapes to one instance does not change
        /// the other's lists.
        /// </summary>
        internal ShpData(ShpData e)
        {
            m_shp_mfh = new SHPMainFileHeader(e.m_shp_mfh);
            m_shp_rec = new List<SHPRecord>(e.m_shp_rec);
            m_shx_fh = new SHXFileHeader(e.m_shx_fh);
            m_shx_rec = new List<SHXRecord>(e.m_shx_rec);
            m_dbf_fh = new DbfFileHeader(e.m_dbf_fh);
            m_dbf_tab = new DbfTable(e.m_dbf_tab);
        }

        /// <summary>
        /// Record numbers are the list count plus one, so they start at 1 and follow the order in
        /// which shapes are added; rec is stored as that record's attribute row.
        /// </summary>
        internal void AddShape(SHPRecordContents c, params object[] rec)
        {
            // ShpFile
            SHPRecord sr = new SHPRecord(m_shp_rec.Count + 1, c);
            // Shapefile lengths are counted in 16-bit words, hence the halving: a record taking 28
            // bytes adds 14 to FileLength.
            m_shp_mfh.FileLength += sr.GetLengthInBytes() / 2;
            // The header type becomes whichever of the current header type and this shape's type
            // has the larger underlying enum value, so mixed input keeps the largest value seen.
            m_shp_mfh.ShapeType = (SHPShapeType)Math.Max((int)m_shp_mfh.ShapeType, (int)sr.Contents.ShapeType);
            sr.Contents.UpdateBox(m_shp_mfh.BoundingBox);
            m_shp_rec.Add(sr);
            // ShxFile
            SHXRecord xr = new SHXRecord();
            if (m_shx_rec.Count != 0)
            {
                // The offset is the previous entry's offset plus the record header length in words
                // plus the previous content length; with an 8-byte record header, an entry at 50
                // with content length 10 puts the next one at 64.
                xr.Offset = m_shx_rec[m_shx_rec.Count - 1].Offset + SHPRecordHeader.ByteLength / 2 + m_shx_rec[m_shx_rec.Count - 1].ContentLength;
            }
            else
            {
                // The first record starts right after the 100-byte main header, which is 50 words.
                xr.Offset = 50;
            }
            xr.ContentLength = sr.Header.ContentLength;
            // The index header carries its own box, so the shape updates it as well as the main
            // header's box.
            sr.Contents.UpdateBox(m_shx_fh.BoundingBox);
            // Each index entry has a fixed size, so the index file grows by the same number of
            // words for every shape.
            m_shx_fh.FileLength += SHXRecord.ByteLength / 2;
            m_shx_rec.Add(xr);
            // DbfFile
            m_dbf_tab.SetAttributes(sr.Header.RecordNumber, rec);
            // RecordCount tracks the number of shapes, since AddShape adds exactly one attribute
            // row each time.
            m_dbf_fh.RecordCount++;
        }

        internal void AddFieldString(string n, byte w)
        {
            DbfString df = new DbfString(n, w);
            m_dbf_fh.Fields.Add(df);
            // Each field descriptor takes 32 bytes in the header, and the field's byte width is
            // added to every row.
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += df.ByteLength;
        }

        internal void AddFieldInteger(string n, byte w)
        {
            DbfInteger df = new DbfInteger(n, w);
            m_dbf_fh.Fields.Add(df);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += df.ByteLength;
        }

        internal void AddFieldDouble(string n, byte w, byte d)
        {
            DbfDouble df = new DbfDouble(n, w, d);
            m_dbf_fh.Fields.Add(df);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += df.ByteLength;
        }

        internal void AddFieldBoolean(string n)
        {
            DbfBoolean df = new DbfBoolean(n);
            m_dbf_fh.Fields.Add(df);
            m_dbf_fh.HeaderLength += 32;
            m_dbf_fh.LengthPerRecord += df.ByteLength;
        }

        /// <summary>
        /// Names come back in the order their fields were added.
        /// </summary>
        internal string[] GetFieldNames()
        {
            string[] ns = new string[m_dbf_fh.Fields.Count];
            for (int i = 0; i < m_dbf_fh.Fields.Count; i++) ns[i] = m_dbf_fh.Fields[i].Name;
            return ns;
        }

        internal void Clear()
        {
            m_shp_mfh = new SHPMainFileHeader();
            m_shp_rec = new List<SHPRecord>();
            m_shx_fh = new SHXFileHeader();
            m_shx_rec = new List<SHXRecord>();
            m_dbf_fh = new DbfFileHeader();
            m_dbf_tab = new DbfTable();
            // ShpData
            m_shp_mfh.FileLength = 50;
            m_shx_fh.FileLength = 50;
            m_dbf_fh.RecordCount = 0;
            // 33 bytes is the fixed 32-byte dBase header plus one terminator byte, before any
            // field descriptors are added.
            m_dbf_fh.HeaderLength = 32 + 1;
            // Each row starts with a one-byte deletion flag, so an empty row layout is one byte
            // long.
            m_dbf_fh.LengthPerRecord = 1;
        }

        /// <summary>
        /// Shapes are visited in list order, and each is paired with the attribute row stored under
        /// its record number.
        /// </summary>
        internal void ForEach(Action<SHPRecordContents, object[]> action)
        {
            object[] os;
            foreach(SHPRecord s in m_shp_rec)
            {
                os = m_dbf_tab.GetAttributes(s.Header.RecordNumber);
                action(s.Contents, os);
            }
        }

        internal void Save(string fn)
        {
            // ChangeExtension replaces any extension on fn, so "roads" and "roads.dbf" lead to the
            // same three paths.
            string fp = Path.ChangeExtension(fn, ".shp");
            string fx = Path.ChangeExtension(fn, ".shx");
            string fd = Path.ChangeExtension(fn, ".dbf");

            FileStream fsp = null;
            FileStream fsx = null;
            FileStream fsd = null;

            try
            {
                // FileMode.Create overwrites an existing file; if a later open fails, streams
                // already opened are closed in the catch and the exception is rethrown.
                fsp = File.Open(fp, FileMode.Create);
                ShpWriter wp = new ShpWriter(fsp);

                fsx = File.Open(fx, FileMode.Create);
                ShxWriter wx = new ShxWriter(fsx);

                fsd = File.Open(fd, FileMode.Create);
                DbfWriter wd = new DbfWriter(fsd);

                Write(wp, wx, wd);
            }
            catch(Exception)
            {
                if (fsp != null) fsp.Close();
                if (fsx != null) fsx.Close();
                if (fsd != null) fsd.Close();
                throw;
            }
            if (fsp != null) fsp.Close();
            if (fsx != null) fsx.Close();
            if (fsd != null) fsd.Close();
        }

        /// <summary>
        /// The .shp file is read only if it exists; .shx and .dbf are read only when their flag is
        /// set and the file exists, and a skipped file leaves its reader null.
        /// </summary>
        internal void Load(string fn, bool lshx, bool ldbf)
        {
            string fp = Path.ChangeExtension(fn, ".shp");
            string fx = Path.ChangeExtension(fn, ".shx");
            string fd = Path.ChangeExtension(fn, ".dbf");

            FileStream fsp = null;
            FileStream fsx = null;
            FileStream fsd = null;

            try
            {
                ShpReader rp = null;
                ShxReader rx = null;
                DbfReader rd = null;
                if (File.Exists(fp))
                {
                    fsp = File.Open(fp, FileMode.Open);
                    rp = new ShpReader(fsp);
                }
                if (lshx == true && File.Exists(fx))
                {
                    fsx = File.Open(fx, FileMode.Open);
                    rx = new ShxReader(fsx);
                }
                if (ldbf == true && File.Exists(fd))
                {
                    fsd = File.Open(fd, FileMode.Open);
                    rd = new DbfReader(fsd);
                }
                Read(rp, rx, rd);
            }
            catch (Exception)
            {
                if (fsp != null) fsp.Close();
                if (fsx != null) fsx.Close();
                if (fsd != null) fsd.Close();
                throw;
            }
            if (fsp != null) fsp.Close();
            if (fsx != null) fsx.Close();
            if (fsd != null) fsd.Close();
        }

        private void Write(ShpWriter wp, ShxWriter wx, DbfWriter wd)
        {
            wp.WriteFileHeader(m_shp_mfh);
            foreach (SHPRecord r in m_shp_rec) r.Write(wp);
            wx.WriteFileHeader(m_shx_fh);
            foreach (SHXRecord r in m_shx_rec) wx.WriteRecord(r);
            wd.WriteFileHeader(m_dbf_fh);
            // The shape count is passed as the number of rows to write.
            wd.WriteRecords(m_dbf_fh, m_dbf_tab, m_shp_rec.Count);
        }

        private void Read(ShpReader wp, ShxReader wx, DbfReader wd)
        {
            // Clear runs even when every reader is null, so loading with no files found leaves the
            // object empty.
            Clear();
            if (wp != null)
            {
                wp.ReadFileHeader(m_shp_mfh);
                // i is the record number expected next, and it advances only when a shape of a
                // recognized type is stored.
                int i = 1; ;
                while (true)
                {
                    SHPRecordHeader rh = new SHPRecordHeader();
                    // A false return ends the loop and is how the end of the shape records is
                    // detected.
                    if (wp.ReadRecordHeader(rh, i) == false) break;
                    SHPShapeType st = wp.ReadShapeType();
                    SHPRecordContents rc = null;
                    // Each case creates the matching contents object and has the reader fill it
                    // from the record's content length; a type with no case leaves rc null.
                    switch (st)
                    {
                        case SHPShapeType.NullShape:
                            rc = new NullShape();
                            wp.ReadNullShape(rc as NullShape, rh.ContentLength);
                            break;
                        case SHPShapeType.Point:
                            rc = new Point();
                            wp.ReadPoint(rc as Point, rh.ContentLength);
                            break;
                        case SHPShapeType.PolyLine:
                            rc = new PolyLine();
                            wp.ReadPolyLine(rc as PolyLine, rh.ContentLength);
                            break;
                        case SHPShapeType.Polygon:
                            rc = new Polygon();
                            wp.ReadPolygon(rc as Polygon, rh.ContentLength);
                            break;
                        case SHPShapeType.MultiPoint:
                            rc = new MultiPoint();
                            wp.ReadMultiPoint(rc as MultiPoint, rh.ContentLength);
                            break;
                        case SHPShapeType.PointZ:
                            rc = new PointZ();
                            wp.ReadPointZ(rc as PointZ, rh.ContentLength);
                            break;
                        case SHPShapeType.PolyLineZ:
                            rc = new PolyLineZ();
                            wp.ReadPolyLineZ(rc as PolyLineZ, rh.ContentLength);
                            break;
                        case SHPShapeType.PolygonZ:
                            rc = new PolygonZ();
                            wp.ReadPolygonZ(rc as PolygonZ, rh.ContentLength);
                            break;
                        case SHPShapeType.MultiPointZ:
                            rc = new MultiPointZ();
                            wp.ReadMultiPointZ(rc as MultiPointZ, rh.ContentLength);
                            break;
                        case SHPShapeType.PointM:
                            rc = new PointM();
                            wp.ReadPointM(rc as PointM, rh.ContentLength);
                            break;
                        case SHPShapeType.PolyLineM:
                            rc = new PolyLineM();
                            wp.ReadPolyLineM(rc as PolyLineM, rh.ContentLength);
                            break;
                        case SHPShapeType.PolygonM:
                            rc = new PolygonM();
                            wp.ReadPolygonM(rc as PolygonM, rh.ContentLength);
                            break;
                        case SHPShapeType.MultiPointM:
                            rc = new MultiPointM();
                            wp.ReadMultiPointM(rc as MultiPointM, rh.ContentLength);
                            break;
                        case SHPShapeType.MultiPatch:
                            rc = new MultiPatch();
                            wp.ReadMultiPatch(rc as MultiPatch, rh.ContentLength);
                            break;
                    }
                    if (rc != null)
                    {
                        SHPRecord r = new SHPRecord(rh, rc);
                        m_shp_rec.Add(r);
                        i++;
                    }
                    else
                    {
                        // The content of an unrecognized type is skipped word by word so the next
                        // header can be read, and reading stops if the skip fails.
                        if (wp.SkipWords(rh.ContentLength) == false) break;
                    }
                }
            }
            if (wx != null)
            {
                wx.ReadFileHeader(m_shx_fh);
                // The entry count comes from the header length: with 8-byte entries (4 words), a
                // FileLength of 66 gives (66 - 50) / 4 = 4 entries.
                int c = m_shx_fh.FileLength - 50;
                c /= SHXRecord.ByteLength / 2;
                for (int i = 0; i < c; i++)
                {
                    SHXRecord r = new SHXRecord();
                    wx.ReadRecord(r);
                    m_shx_rec.Add(r);
                }
            }
            if (wd != null)
            {
                // The field descriptors read into the header are then used to read the rows into
                // the table.
                wd.ReadFileHeader(m_dbf_fh);
                wd.ReadRecords(m_dbf_fh, m_dbf_tab);
            }
        }

   }
}
