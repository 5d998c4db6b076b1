using System;

using MideVan.Shp;

namespace MideVan
{
    /// <summary>
    /// Collects shapes with their attribute fields and writes them with Salva as a shape file
    /// (.shp, .shx and .dbf); the twin of LeggiShp. Fields are declared before the shapes, and
    /// the attributes of each shape follow the order of the fields.
    /// </summary>
    public sealed class ScriviShp
    {
        private ShpData m_sd;

        public ScriviShp()
        {
            m_sd = new ShpData();
        }

        public void AggiungiCampoString(string nome, int larghezza)
        {
            m_sd.AddFieldString(nome, (byte)larghezza);
        }

        public void AggiungiCampoInteger(string nome, int larghezza)
        {
            m_sd.AddFieldInteger(nome, (byte)larghezza);
        }

        public void AggiungiCampoDouble(string nome, int larghezza, int decimali)
        {
            m_sd.AddFieldDouble(nome, (byte)larghezza, (byte)decimali);
        }

        public void AggiungiCampoBoolean(string nome)
        {
            m_sd.AddFieldBoolean(nome);
        }

        public void AggiungiPointZ(G3dPunto p, params object[] attributi)
        {
            PointZ s = new PointZ();
            s.Point = Punto(p);
            m_sd.AddShape(s, attributi);
        }

        /// <summary>
        /// One line with a single part.
        /// </summary>
        public void AggiungiPolyLineZ(G3dPolilinea pl, params object[] attributi)
        {
            PolyLineZ s = new PolyLineZ();
            s.Parts = new int[] { 0 };
            s.Points = Punti(pl, false);
            s.ComputeBox();
            m_sd.AddShape(s, attributi);
        }

        /// <summary>
        /// One ring; the file wants rings closed, so the first vertex is repeated at the end when
        /// the polyline does not already end on it.
        /// </summary>
        public void AggiungiPolygonZ(G3dPolilinea pl, params object[] attributi)
        {
            PolygonZ s = new PolygonZ();
            s.Parts = new int[] { 0 };
            s.Points = Punti(pl, true);
            s.ComputeBox();
            m_sd.AddShape(s, attributi);
        }

        /// <summary>
        /// One triangle p1, p2, p3, written as a triangle strip.
        /// </summary>
        public void AggiungiMultiPatch(G3dPunto p1, G3dPunto p2, G3dPunto p3, params object[] attributi)
        {
            MultiPatch s = new MultiPatch();
            s.Parts = new int[] { 0 };
            s.PartTypes = new SHPPartype[] { SHPPartype.TriangleStrip };
            s.Points = new SHPPointZ[] { Punto(p1), Punto(p2), Punto(p3) };
            s.ComputeBox();
            m_sd.AddShape(s, attributi);
        }

        /// <summary>
        /// Writes the three files named after fn, whatever its extension, replacing any that exist.
        /// </summary>
        public void Salva(string fn)
        {
            m_sd.Save(fn);
        }

        private static SHPPointZ Punto(G3dPunto p)
        {
            return new SHPPointZ(p.x, p.y, p.z, 0.0);
        }

        private static SHPPointZ[] Punti(G3dPolilinea pl, bool chiudi)
        {
            int n = pl.NumVertici;
            bool aggiungi = chiudi && n > 1 && pl[0] != pl[n - 1];
            SHPPointZ[] pp = new SHPPointZ[aggiungi ? n + 1 : n];
            for (int i = 0; i < n; i++)
            {
                pp[i] = Punto(pl[i]);
            }
            if (aggiungi) pp[n] = Punto(pl[0]);
            return pp;
        }
    }
}
