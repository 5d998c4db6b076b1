using System.IO;

namespace MideVan.Shp
{
    /// <summary>
    ///     contiene met.per la lettura dei files shp/shx/dbf
    /// </summary>
    internal sealed class ShxReader
    {
        /// <summary>
        ///     stream di lettura associato
        /// </summary>
        private Stream m_sw;

        /// <summary>
        ///     inizializza un nuovo oggetto <see cref="ShxReader" />
        /// </summary>
        internal ShxReader()
            : this(null)
        {
        }

        /// <summary>
        ///     inizializza un nuovo oggetto <see cref="ShxReader" />
        ///     assegnando lo stream di lettura
        /// </summary>
        /// <param name="sw">stream da associare</param>
        internal ShxReader(Stream sw)
        {
            m_sw = sw;
        }

        /// <summary>
        ///     legge il rettangolo di contenimento
        /// </summary>
        /// <param name="b">oggetto <see cref="SHPBoundingBoxZ" /> da impostare</param>
        internal void ReadBoundingBox(SHPBoundingBoxZ b)
        {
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
        /// <param name="h">oggetto <see cref="SHXFileHeader" /> da impostare</param>
        internal void ReadFileHeader(SHXFileHeader h)
        {
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Be(m_sw);
            h.FileLength = ShpHelper.ReadInt32Be(m_sw);
            ShpHelper.ReadInt32Le(m_sw);
            h.ShapeType = (SHPShapeType) ShpHelper.ReadInt32Le(m_sw);
            ReadBoundingBox(h.BoundingBox);
        }

        /// <summary>
        ///     legge un record grafico
        /// </summary>
        /// <param name="r">oggetto <see cref="SHXRecord" /> da impostare</param>
        internal bool ReadRecord(SHXRecord r)
        {
            byte[] bytes = new byte[4];
            int num = m_sw.Read(bytes, 0, 4);
            if (num != 4)
                return false;
            r.Offset = ShpHelper.ToInt32Be(bytes);
            num = m_sw.Read(bytes, 0, 4);
            if (num != 4)
                return false;
            r.ContentLength = ShpHelper.ToInt32Be(bytes);
            return true;
        }
    }
}
