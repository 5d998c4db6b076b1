/*
 * Reads and writes fixed-size integers and doubles on a stream in a chosen byte order, whatever
 * the byte order of the machine running the code. Reads first take exactly the needed count of
 * bytes, throwing EndOfStreamException if the stream ends early. The bytes are then put in machine
 * order and converted with BitConverter. Writes take BitConverter's bytes and reorder them into
 * the file's order before writing.
 */
using System;
using System.IO;

namespace MideVan.Shp
{
    /// <summary>
    /// Reads and writes the fixed-size numbers of the shape and dBase files: the file and record
    /// headers hold big-endian integers, everything else is little-endian.
    /// </summary>
    internal static class ShpHelper
    {
        private static byte[] ReadBytes(Stream s, int n)
        {
            byte[] b = new byte[n];
            int letti = 0;
            // Stream.Read may return fewer bytes than asked, so it loops until all n have arrived.
            while (letti < n)
            {
                int r = s.Read(b, letti, n - letti);
                if (r <= 0) throw new EndOfStreamException();
                letti += r;
            }
            return b;
        }

        private static byte[] Ordina(byte[] b, bool bigEndian)
        {
            // The array is reversed in place only when the machine's order differs from the wanted
            // one: on a little-endian machine, a big-endian request reverses and a little-endian
            // one leaves the bytes as read.
            if (BitConverter.IsLittleEndian == bigEndian) Array.Reverse(b);
            return b;
        }

        internal static int ToInt32Be(byte[] b)
        {
            // Shifting the bytes builds the value without depending on machine order: bytes 00 00
            // 01 00 give 256.
            return (b[0] << 24) | (b[1] << 16) | (b[2] << 8) | b[3];
        }

        internal static int ReadInt32Be(Stream s)
        {
            return ToInt32Be(ReadBytes(s, 4));
        }

        internal static int ReadInt32Le(Stream s)
        {
            return BitConverter.ToInt32(Ordina(ReadBytes(s, 4), false), 0);
        }

        internal static short ReadInt16Le(Stream s)
        {
            return BitConverter.ToInt16(Ordina(ReadBytes(s, 2), false), 0);
        }

        internal static double ReadDoubleLe(Stream s)
        {
            return BitConverter.ToDouble(Ordina(ReadBytes(s, 8), false), 0);
        }

        internal static void WriteInt32Be(Stream s, int v)
        {
            s.Write(Ordina(BitConverter.GetBytes(v), true), 0, 4);
        }

        internal static void WriteInt32Le(Stream s, int v)
        {
            s.Write(Ordina(BitConverter.GetBytes(v), false), 0, 4);
        }

        internal static void WriteInt16Le(Stream s, short v)
        {
            s.Write(Ordina(BitConverter.GetBytes(v), false), 0, 2);
        }

        internal static void WriteDoubleLe(Stream s, double v)
        {
            s.Write(Ordina(BitConverter.GetBytes(v), false), 0, 8);
        }
    }
}
