/*
 * Round-trip tests that write shapes and typed attribute fields with ScriviShp, read the files
 * back with LeggiShp, and compare vertices and attribute rows. Each test gets its own temporary
 * folder, made in the constructor and deleted with everything in it by Dispose. One test
 * overwrites the written attribute table with hand-built bytes, to check fields wider than the
 * writer makes.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using MideVan;
using Xunit;

namespace MideVanShp.Tests
{
    public class ScriviLeggiShpTests : IDisposable
    {
        private readonly string m_dir;

        public ScriviLeggiShpTests()
        {
            m_dir = Path.Combine(Path.GetTempPath(), "shp" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(m_dir);
        }

        public void Dispose()
        {
            Directory.Delete(m_dir, true);
        }

        /// <summary>
        /// Takes a flat list of x, y, z triples: Linea(0, 0, 1.5, 10, 0, 2.25) gives two vertices.
        /// A length that is not a multiple of 3 throws IndexOutOfRangeException.
        /// </summary>
        private static G3dPolilinea Linea(params double[] xyz)
        {
            G3dPolilinea pl = new G3dPolilinea();
            for (int i = 0; i < xyz.Length; i += 3) pl.Aggiungi(new G3dPunto(xyz[i], xyz[i + 1], xyz[i + 2]));
            return pl;
        }

        [Fact]
        public void PoligonoScrittoSiRileggeUgualeConICampi()
        {
            ScriviShp sw = new ScriviShp();
            sw.AggiungiCampoString("id", 10);
            sw.AggiungiCampoDouble("liv[m]", 14, 6);
            sw.AggiungiCampoInteger("n", 10);
            sw.AggiungiCampoBoolean("att");
            // Already closed: the fourth vertex repeats the first.
            G3dPolilinea chiuso = Linea(0, 0, 1.5, 10, 0, 2.25, 10, 5, 3, 0, 0, 1.5);
            sw.AggiungiPolygonZ(chiuso, "zona1", 123.456789, 7, true);
            // An open ring is closed on writing, as the file format wants.
            sw.AggiungiPolygonZ(Linea(100, 100, 0, 101, 100, 0, 100, 101, 0), "zona2", -1.5, -3, false);
            string fn = Path.Combine(m_dir, "zone.shp");
            sw.Salva(fn);

            LeggiShp lr = new LeggiShp();
            lr.Leggi(fn, true, true);
            Assert.Equal(new[] { "id", "liv[m]", "n", "att" }, lr.RecuperaNomiCampi());
            var pol = lr.RecuperaPolygonZ();
            Assert.Equal(2, pol.Length);

            Assert.Equal(chiuso.NumVertici, pol[0].Item1.NumVertici);
            for (int i = 0; i < chiuso.NumVertici; i++) Assert.Equal(chiuso[i], pol[0].Item1[i]);
            // Attributes come back in field order and as typed values, so the double, int and bool
            // must compare equal to what was written.
            Assert.Equal(new object[] { "zona1", 123.456789, 7, true }, pol[0].Item2);

            // The three-vertex open ring is read back with a fourth vertex equal to its first.
            Assert.Equal(4, pol[1].Item1.NumVertici);
            Assert.Equal(new G3dPunto(100, 100, 0), pol[1].Item1[3]);
            Assert.Equal(new object[] { "zona2", -1.5, -3, false }, pol[1].Item2);
        }

        [Fact]
        public void LineePuntiETriangoliSiRileggonoNelTipoGiusto()
        {
            ScriviShp sw = new ScriviShp();
            sw.AggiungiCampoString("id", 10);
            sw.AggiungiPolyLineZ(Linea(0, 0, 0, 1, 2, 3, 4, 5, 6), "tr1");
            // The triangle sits between the other two, so a wrong record length would misplace the point.
            sw.AggiungiMultiPatch(new G3dPunto(0, 0, 0), new G3dPunto(1, 0, 0), new G3dPunto(0, 1, 1), "t1");
            sw.AggiungiPointZ(new G3dPunto(7, 8, 9), "p1");
            // Given without an extension; the index file is written beside it with the .shx
            // extension.
            string fn = Path.Combine(m_dir, "misti");
            sw.Salva(fn);
            Assert.True(File.Exists(fn + ".shx"));

            LeggiShp lr = new LeggiShp();
            lr.Leggi(fn, true, true);
            var lin = lr.RecuperaPolyLineZ();
            Assert.Single(lin);
            Assert.Equal(3, lin[0].Item1.NumVertici);
            Assert.Equal(new G3dPunto(4, 5, 6), lin[0].Item1[2]);
            Assert.Equal("tr1", lin[0].Item2[0]);
            var pts = lr.RecuperaPointZ();
            Assert.Single(pts);
            Assert.Equal(new G3dPunto(7, 8, 9), pts[0].Item1);
            Assert.Equal("p1", pts[0].Item2[0]);
            // No polygon was added, and the triangle is not returned as a polygon.
            Assert.Empty(lr.RecuperaPolygonZ());
        }

        [Fact]
        public void CampiNumericiPiuLarghiDi19SiLeggonoPerIntero()
        {
            ScriviShp sw = new ScriviShp();
            sw.AggiungiCampoString("id", 5);
            sw.AggiungiPointZ(new G3dPunto(1, 2, 3), "abc");
            string fn = Path.Combine(m_dir, "larghi");
            sw.Salva(fn);
            // The table as other programs write it: an integer of width 20 and a real of width 24 with
            // 15 decimals before the text field.
            var dbf = new List<byte> { 3, 126, 1, 1, 1, 0, 0, 0, 129, 0, 50, 0 };
            dbf.AddRange(new byte[20]);
            foreach (var c in new[] { Tuple.Create("n", 'N', 20, 0), Tuple.Create("v", 'N', 24, 15), Tuple.Create("id", 'C', 5, 0) })
            {
                // Each 32-byte field descriptor holds an 11-byte zero-padded name, the type
                // letter, 4 zero bytes, the width, the decimal count and 14 zero bytes.
                dbf.AddRange(Encoding.ASCII.GetBytes(c.Item1.PadRight(11, '\0') + c.Item2 + "\0\0\0\0"));
                dbf.Add((byte)c.Item3);
                dbf.Add((byte)c.Item4);
                dbf.AddRange(new byte[14]);
            }
            // This byte ends the field descriptors.
            dbf.Add(0x0D);
            // The leading blank is the not-deleted flag, and the numbers are right-aligned in
            // their widths.
            dbf.AddRange(Encoding.ASCII.GetBytes(" " + "12345".PadLeft(20) + "1.500000000000000".PadLeft(24) + "abc  "));
            dbf.Add(0x1A);
            File.WriteAllBytes(fn + ".dbf", dbf.ToArray());

            LeggiShp lr = new LeggiShp();
            lr.Leggi(fn, true, true);
            // The width-20 field is read as the int 12345 and the width-24 field as the double
            // 1.5.
            Assert.Equal(new object[] { 12345, 1.5, "abc" }, lr.RecuperaPointZ()[0].Item2);
        }

        [Fact]
        public void PuntoSenzaAttributiSiSalvaConCampiVuoti()
        {
            ScriviShp sw = new ScriviShp();
            sw.AggiungiCampoString("id", 10);
            // A single null binds as a null attribute array: the row is stored as null.
            sw.AggiungiPointZ(new G3dPunto(1, 2, 3), null);
            string fn = Path.Combine(m_dir, "vuoto");
            sw.Salva(fn);

            LeggiShp lr = new LeggiShp();
            lr.Leggi(fn, true, true);
            var pts = lr.RecuperaPointZ();
            Assert.Single(pts);
            Assert.Equal(new G3dPunto(1, 2, 3), pts[0].Item1);
            // The null row reads back as an empty string for the one text field.
            Assert.Equal(new object[] { "" }, pts[0].Item2);
        }
    }
}
