/*
 * Reads shapefile main-file content from the stream held in m_sw. ReadFileHeader parses the
 * 100-byte header. ReadRecordHeader finds a record by number and reads its content length,
 * ReadShapeType reads the type code that follows, and the matching Read* method fills the geometry
 * object passed in. Each reader consumes its fields strictly in file order, so calls must follow
 * the stream layout with no seeking between them. Readers that hold part or point counts validate
 * them through CheckCounts before allocating arrays. The M and Z readers count the 16-bit words
 * they read, so they can tell from the content length whether the optional M block is present.
 */
using System;
using System.IO;

namespace MideVan.Shp
{
    /// <summary>
    ///     contiene met.per la lettura dei files shp/shx/dbf
    /// </summary>
    internal sealed class ShpReader
    {
        /// <summary>
        ///     stream di lettura associato
        /// </summary>
        private Stream m_sw;

        /// <summary>
        ///     inizializza un nuovo oggetto <see cref="ShpReader" />
        /// </summary>
        internal ShpReader()
            : this(null)
        {
        }

        /// <summary>
        ///     inizializza un nuovo oggetto <see cref="ShpReader" />
        ///     assegnando lo stream di lettura
        /// </summary>
        /// <param name="sw">stream da associare</param>
        internal ShpReader(Stream sw)
        {
            AsmControl.AsmStatusCheck(GetType(), this, true);
            // The reader does not open, reposition or dispose the stream; reading starts wherever
            // the caller left its position.
            m_sw = sw;
        }

        /// <summary>
        ///     salta i byte presenti all'interno dello stream dalla posizione attuale
        /// </summary>
        /// <param name="n">numero di byte da saltare</param>
        internal bool SkipBytes(int n)
        {
            // Reads one byte at a time, so it also works on streams that cannot seek; bytes
            // consumed before the end stay consumed.
            for (int i = 0; i < n; i++)
            {
                // A return of -1 means end of stream: stop and report that fewer than n bytes were
                // available.
                if (m_sw.ReadByte() == -1)
                    return false;
            }
            return true;
        }

        /// <summary>
        ///     salta i word presenti all'interno dello stream dalla posizione attuale
        /// </summary>
        /// <param name="n">numero di word da saltare</param>
        internal bool SkipWords(int n)
        {
            // A word is two bytes, the unit of the shapefile length fields; SkipWords(50) moves
            // past the 100-byte file header.
            return SkipBytes(2*n);
        }

        /// <summary>
        ///     legge il rettangolo di contenimento
        /// </summary>
        /// <param name="b">oggetto <see cref="SHPBoundingBoxZ" /> da impostare</param>
        internal void ReadBoundingBox(SHPBoundingBoxZ b)
        {
            // Eight little-endian doubles, 64 bytes, in the order Xmin, Ymin, Xmax, Ymax, Zmin,
            // Zmax, Mmin, Mmax; the order of these calls is the file layout and must not change.
            b.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            b.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            b.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            b.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            b.Zmin = ShpHelper.ReadDoubleLe(m_sw);
            b.Zmax = ShpHelper.ReadDoubleLe(m_sw);
            b.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            b.Mmax = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge l'intestazione del file
        /// </summary>
        /// <param name="h">oggetto <see cref="SHPMainFileHeader" /> da impostare</param>
        internal void ReadFileHeader(SHPMainFileHeader h)
        {
            // The first six big-endian integers (24 bytes) hold the file code and unused fields of
            // the shapefile header, and they are read only to move past them.
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            // The file length is big-endian and, per the shapefile format, counted in 16-bit
            // words.
            h.FileLength = ShpHelper.ReadInt32Be(m_sw);
            // The version number is little-endian and is discarded; byte order switches to
            // little-endian from here on.
            ShpHelper.ReadInt32Le(m_sw);
            h.ShapeType = (SHPShapeType) ShpHelper.ReadInt32Le(m_sw);
            // The shape type ends at byte 36, and the 64-byte box then fills the header up to byte
            // 100.
            ReadBoundingBox(h.BoundingBox);
        }

        /// <summary>
        ///     legge un record grafico
        /// </summary>
        /// <param name="h">oggetto <see cref="SHPRecordHeader" /> da impostare</param>
        /// <param name="ern">numero del record</param>
        internal bool ReadRecordHeader(SHPRecordHeader h, int ern)
        {
            byte[] bytes = new byte[4];
            int num = 0;
            // Reset to 0 so the loop below runs at least once, unless ern itself is 0.
            h.RecordNumber = 0;
            // Reads successive big-endian 4-byte values until one equals ern; for ern = 3 with the
            // stream at record 3's header the first read matches, otherwise data is consumed four
            // bytes at a time until a match or end of stream.
            while (h.RecordNumber != ern)
            {
                num = m_sw.Read(bytes, 0, 4);
                // A short read means end of stream before a match; the header object is left with
                // whatever value was read last.
                if (num != 4)
                    return false;
                h.RecordNumber = ShpHelper.ToInt32Be(bytes);
            }
            // The content length follows the record number and is also big-endian; it is in 16-bit
            // words and is what the Read* methods receive as cl.
            num = m_sw.Read(bytes, 0, 4);
            if (num != 4)
                return false;
            h.ContentLength = ShpHelper.ToInt32Be(bytes);
            return true;
        }

        /// <summary>
        ///     legge il tipo di geometria
        /// </summary>
        internal SHPShapeType ReadShapeType()
        {
            // Inside a record the shape type is little-endian, unlike the big-endian record header
            // before it.
            return (SHPShapeType) ShpHelper.ReadInt32Le(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="NullShape" />
        /// </summary>
        /// <param name="e">oggetto <see cref="NullShape" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadNullShape(NullShape e, int cl)
        {
            // non fa nulla
        }

        /// <summary>
        ///     legge un valore <see cref="Point" />
        /// </summary>
        /// <param name="e">oggetto <see cref="Point" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPoint(Point e, int cl)
        {
            // A Point has no box or counts, so cl is not needed; exactly 16 bytes are consumed.
            e.Point2D.X = ShpHelper.ReadDoubleLe(m_sw);
            e.Point2D.Y = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="MultiPoint" />
        /// </summary>
        /// <param name="e">oggetto <see cref="MultiPoint" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadMultiPoint(MultiPoint e, int cl)
        {
            // The record box is four doubles, X and Y only, not the eight of the file header.
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            var num = ShpHelper.ReadInt32Le(m_sw);
            // MultiPoint has no parts, and each point is two doubles or 8 words, so 10 points need
            // 80 words within cl and, on a seekable stream, 160 bytes still available.
            CheckCounts(0, 0, num, 8, cl);
            // A zero or negative count leaves Points null rather than an empty array.
            if (num <= 0)
            {
                e.Points = null;
                return;
            }
            var pointArray = new SHPPoint[num];
            for (int i = 0; i < num; i++)
            {
                pointArray[i] = new SHPPoint();
                pointArray[i].X = ShpHelper.ReadDoubleLe(m_sw);
                pointArray[i].Y = ShpHelper.ReadDoubleLe(m_sw);
            }
            e.Points = pointArray;
        }

        /// <summary>
        ///     legge un valore <see cref="PolyLine" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PolyLine" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPolyLine(PolyLine e, int cl)
        {
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            // The part count comes before the point count, both little-endian, and both precede
            // any array data.
            var num1 = ShpHelper.ReadInt32Le(m_sw);
            var num2 = ShpHelper.ReadInt32Le(m_sw);
            // Each part index is one int (2 words) and each point 8 words; the check runs before
            // allocation, so an inconsistent count throws instead of allocating a huge array.
            CheckCounts(num1, 2, num2, 8, cl);
            if (num1 <= 0)
                e.Parts = null;
            else
            {
                // Parts holds the index of each part's first point within the single point array.
                var numArray = new int[num1];
                for (int i = 0; i < num1; i++)
                    numArray[i] = ShpHelper.ReadInt32Le(m_sw);
                e.Parts = numArray;
            }
            // Points are read even when there are no parts.
            if (num2 <= 0)
            {
                e.Points = null;
                return;
            }
            var shpPointArray = new SHPPoint[num2];
            for (int j = 0; j < num2; j++)
            {
                shpPointArray[j] = new SHPPoint();
                shpPointArray[j].X = ShpHelper.ReadDoubleLe(m_sw);
                shpPointArray[j].Y = ShpHelper.ReadDoubleLe(m_sw);
            }
            e.Points = shpPointArray;
        }

        /// <summary>
        ///     legge un valore <see cref="Polygon" />
        /// </summary>
        /// <param name="e">oggetto <see cref="Polygon" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPolygon(Polygon e, int cl)
        {
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            // The layout is the same as PolyLine; only the target type differs.
            var num1 = ShpHelper.ReadInt32Le(m_sw);
            var num2 = ShpHelper.ReadInt32Le(m_sw);
            CheckCounts(num1, 2, num2, 8, cl);
            if (num1 <= 0)
                e.Parts = null;
            else
            {
                var numArray = new int[num1];
                for (int i = 0; i < num1; i++)
                    numArray[i] = ShpHelper.ReadInt32Le(m_sw);
                e.Parts = numArray;
            }
            if (num2 <= 0)
            {
                e.Points = null;
                return;
            }
            var shpPointArray = new SHPPoint[num2];
            for (int j = 0; j < num2; j++)
            {
                shpPointArray[j] = new SHPPoint();
                shpPointArray[j].X = ShpHelper.ReadDoubleLe(m_sw);
                shpPointArray[j].Y = ShpHelper.ReadDoubleLe(m_sw);
            }
            e.Points = shpPointArray;
        }

        /// <summary>
        ///     legge un valore <see cref="PointM" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PointM" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPointM(PointM e, int cl)
        {
            e.Point.X = ShpHelper.ReadDoubleLe(m_sw);
            e.Point.Y = ShpHelper.ReadDoubleLe(m_sw);
            e.Point.M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="MultiPointM" />
        /// </summary>
        /// <param name="e">oggetto <see cref="MultiPointM" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadMultiPointM(MultiPointM e, int cl)
        {
            // readBytes counts 16-bit words of content, starting at 2 for the shape type already
            // consumed; each double adds 4 and each int adds 2.
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            // Only X and Y are counted here, at 8 words per point, because the M block is
            // optional.
            CheckCounts(0, 0, num, 8, cl);
            if (num <= 0)
                e.Points = null;
            else
            {
                var shpPoints = new SHPPointM[num];
                for (int i = 0; i < num; i++)
                {
                    shpPoints[i] = new SHPPointM();
                    shpPoints[i].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPoints[i].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPoints;
            }
            // If the words read already reach cl the record has no M data; e.g. 3 points give
            // 2+16+2+24 = 44 words, and cl = 64 leaves 20 words: the 8-word M range plus 4 per
            // point.
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            // The M values are written into the point objects created above; the loop indexes
            // e.Points, so a null Points array needs e.NumPoints to be 0.
            for (int j = 0; j < e.NumPoints; j++)
                e.Points[j].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="PolyLineM" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PolyLineM" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPolyLineM(PolyLineM e, int cl)
        {
            // The word counter works as in ReadMultiPointM and drives the same test for the
            // optional M block.
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num1 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            int num2 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            // Parts take 2 words each and points 8 words, the X/Y pair only.
            CheckCounts(num1, 2, num2, 8, cl);
            if (num1 <= 0)
                e.Parts = null;
            else
            {
                var parts = new int[num1];
                for (int i = 0; i < num1; i++)
                {
                    parts[i] = ShpHelper.ReadInt32Le(m_sw);
                    readBytes += 2;
                }
                e.Parts = parts;
            }
            if (num2 <= 0)
                e.Points = null;
            else
            {
                var shpPointMs = new SHPPointM[num2];
                for (int j = 0; j < num2; j++)
                {
                    shpPointMs[j] = new SHPPointM();
                    shpPointMs[j].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPointMs[j].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPointMs;
            }
            // E.g. 1 part and 4 points: 2+16+2+2+2+32 = 56 words; M is read only when cl is
            // larger, typically 56+8+16 = 80.
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            for (int k = 0; k < e.NumPoints; k++)
                e.Points[k].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="PolygonM" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PolygonM" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPolygonM(PolygonM e, int cl)
        {
            // The layout and word counting are the same as ReadPolyLineM.
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num1 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            int num2 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            CheckCounts(num1, 2, num2, 8, cl);
            if (num1 <= 0)
                e.Parts = null;
            else
            {
                var parts = new int[num1];
                for (int i = 0; i < num1; i++)
                {
                    parts[i] = ShpHelper.ReadInt32Le(m_sw);
                    readBytes += 2;
                }
                e.Parts = parts;
            }
            if (num2 <= 0)
                e.Points = null;
            else
            {
                var shpPointMs = new SHPPointM[num2];
                for (int j = 0; j < num2; j++)
                {
                    shpPointMs[j] = new SHPPointM();
                    shpPointMs[j].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPointMs[j].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPointMs;
            }
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            for (int k = 0; k < e.NumPoints; k++)
                e.Points[k].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="PointZ" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PointZ" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPointZ(PointZ e, int cl)
        {
            // X, Y, Z and M are read in that order, 32 bytes, all without condition.
            e.Point.X = ShpHelper.ReadDoubleLe(m_sw);
            e.Point.Y = ShpHelper.ReadDoubleLe(m_sw);
            e.Point.Z = ShpHelper.ReadDoubleLe(m_sw);
            e.Point.M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="MultiPointZ" />
        /// </summary>
        /// <param name="e">oggetto <see cref="MultiPointZ" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadMultiPointZ(MultiPointZ e, int cl)
        {
            // Here the Z data is always read; only the M block is tested against cl.
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            // 12 words per point cover X and Y plus the Z value read later.
            CheckCounts(0, 0, num, 12, cl);
            if (num <= 0)
                e.Points = null;
            else
            {
                var shpPointZs = new SHPPointZ[num];
                for (int i = 0; i < num; i++)
                {
                    shpPointZs[i] = new SHPPointZ();
                    shpPointZs[i].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPointZs[i].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPointZs;
            }
            // The Z range and Z values follow all X/Y pairs and are read without condition.
            e.Box.Zmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Zmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            for (int j = 0; j < e.NumPoints; j++)
            {
                e.Points[j].Z = ShpHelper.ReadDoubleLe(m_sw);
                readBytes += 4;
            }
            // E.g. 2 points: 2+16+2+16 = 36, plus Z 8+8 = 52; cl = 52 ends here, while cl = 68
            // also reads the M range and values.
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            for (int k = 0; k < e.NumPoints; k++)
                e.Points[k].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="PolyLineZ" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PolyLineZ" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPolyLineZ(PolyLineZ e, int cl)
        {
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num1 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            int num2 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            // 12 words per point cover X, Y and Z; parts take 2 words each.
            CheckCounts(num1, 2, num2, 12, cl);
            if (num1 <= 0)
                e.Parts = null;
            else
            {
                var parts = new int[num1];
                for (int i = 0; i < num1; i++)
                {
                    parts[i] = ShpHelper.ReadInt32Le(m_sw);
                    readBytes += 2;
                }
                e.Parts = parts;
            }
            if (num2 <= 0)
                e.Points = null;
            else
            {
                var shpPointZs = new SHPPointZ[num2];
                for (int j = 0; j < num2; j++)
                {
                    shpPointZs[j] = new SHPPointZ();
                    shpPointZs[j].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPointZs[j].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPointZs;
            }
            // The Z block comes after every X/Y pair, so it cannot be read inside the point loop.
            e.Box.Zmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Zmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            for (int k = 0; k < e.NumPoints; k++)
            {
                e.Points[k].Z = ShpHelper.ReadDoubleLe(m_sw);
                readBytes += 4;
            }
            // E.g. 1 part and 4 points: 2+16+2+2+2+32+8+16 = 80 words; M follows only when cl
            // exceeds 80.
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            for (int l = 0; l < e.NumPoints; l++)
                e.Points[l].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="PolygonZ" />
        /// </summary>
        /// <param name="e">oggetto <see cref="PolygonZ" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadPolygonZ(PolygonZ e, int cl)
        {
            // The layout and word counting are the same as ReadPolyLineZ.
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num1 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            int num2 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            CheckCounts(num1, 2, num2, 12, cl);
            if (num1 <= 0)
                e.Parts = null;
            else
            {
                var parts = new int[num1];
                for (int i = 0; i < num1; i++)
                {
                    parts[i] = ShpHelper.ReadInt32Le(m_sw);
                    readBytes += 2;
                }
                e.Parts = parts;
            }
            if (num2 <= 0)
                e.Points = null;
            else
            {
                var shpPointZs = new SHPPointZ[num2];
                for (int j = 0; j < num2; j++)
                {
                    shpPointZs[j] = new SHPPointZ();
                    shpPointZs[j].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPointZs[j].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPointZs;
            }
            e.Box.Zmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Zmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            for (int k = 0; k < e.NumPoints; k++)
            {
                e.Points[k].Z = ShpHelper.ReadDoubleLe(m_sw);
                readBytes += 4;
            }
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            for (int l = 0; l < e.NumPoints; l++)
                e.Points[l].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     legge un valore <see cref="MultiPatch" />
        /// </summary>
        /// <param name="e">oggetto <see cref="MultiPatch" /> da impostare</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        internal void ReadMultiPatch(MultiPatch e, int cl)
        {
            int readBytes = 2;
            e.Box.Xmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Xmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Ymax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            int num1 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            int num2 = ShpHelper.ReadInt32Le(m_sw);
            readBytes += 2;
            // 4 words per part, because each part has a start index and a part type, two ints.
            CheckCounts(num1, 4, num2, 12, cl);
            if (num1 <= 0)
            {
                // Both arrays stay null together so that they keep the same length.
                e.Parts = null;
                e.PartTypes = null;
            }
            else
            {
                // All part indices come first, then all part types, each a run of num1 ints.
                var parts = new int[num1];
                for (int i = 0; i < num1; i++)
                {
                    parts[i] = ShpHelper.ReadInt32Le(m_sw);
                    readBytes += 2;
                }
                e.Parts = parts;
                var shpPartypes = new SHPPartype[num1];
                for (int j = 0; j < num1; j++)
                {
                    // Each int is cast directly to SHPPartype.
                    shpPartypes[j] = (SHPPartype) ShpHelper.ReadInt32Le(m_sw);
                    readBytes += 2;
                }
                e.PartTypes = shpPartypes;
            }
            if (num2 <= 0)
                e.Points = null;
            else
            {
                var shpPointZs = new SHPPointZ[num2];
                for (int k = 0; k < num2; k++)
                {
                    shpPointZs[k] = new SHPPointZ();
                    shpPointZs[k].X = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                    shpPointZs[k].Y = ShpHelper.ReadDoubleLe(m_sw);
                    readBytes += 4;
                }
                e.Points = shpPointZs;
            }
            // As in the other Z readers, the Z range and values follow the X/Y pairs without
            // condition.
            e.Box.Zmin = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            e.Box.Zmax = ShpHelper.ReadDoubleLe(m_sw);
            readBytes += 4;
            for (int l = 0; l < e.NumPoints; l++)
            {
                e.Points[l].Z = ShpHelper.ReadDoubleLe(m_sw);
                readBytes += 4;
            }
            // E.g. 2 parts and 3 points give 2+16+2+2+4+4+24+8+12 = 74 words before M; the M block
            // is read only when cl is larger.
            if (readBytes >= cl)
                return;
            e.Box.Mmin = ShpHelper.ReadDoubleLe(m_sw);
            e.Box.Mmax = ShpHelper.ReadDoubleLe(m_sw);
            for (int m = 0; m < e.NumPoints; m++)
                e.Points[m].M = ShpHelper.ReadDoubleLe(m_sw);
        }

        /// <summary>
        ///     verifica che il numero di parti e di punti sia compatibile
        ///     con la lunghezza del contenuto e con i dati disponibili nello stream
        /// </summary>
        /// <param name="parts">numero di parti</param>
        /// <param name="partWords">word occupati da ogni parte</param>
        /// <param name="points">numero di punti</param>
        /// <param name="pointWords">word occupati da ogni punto</param>
        /// <param name="cl">valore della lunghezza del contenuto</param>
        private void CheckCounts(int parts, int partWords, int points, int pointWords, int cl)
        {
            // Counts are clamped at 0 and multiplied as long, so 300,000,000 points at 12 words
            // (3.6 billion) cannot overflow int; e.g. 2 parts at 2 words and 10 points at 8 give
            // 4+80 = 84 words.
            long words = (long) Math.Max(parts, 0)*partWords + (long) Math.Max(points, 0)*pointWords;
            // Throws if the words exceed the record's content length or, on a seekable stream, if
            // twice the words (168 bytes for 84) exceed what remains; non-seekable streams get
            // only the cl test, and the box and count fields are not included in the words.
            if (words > cl || (m_sw.CanSeek && words*2 > m_sw.Length - m_sw.Position))
                throw new InvalidDataException("contenuto del record non valido");
        }
    }
}
