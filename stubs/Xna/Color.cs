// Stand-in for Microsoft.Xna.Framework.Color of XNA Framework 4 (not available for net48 here):
// a 32-bit RGBA colour with the constructors, named colours and Lerp the MideVan 3D view and its
// callers use.
using System;

namespace Microsoft.Xna.Framework
{
    /// <summary>
    /// A colour kept as four bytes: int channels are clamped to 0–255 as given, and float channels
    /// are scaled by 255, rounded and then clamped, so 0.5f becomes 128 and 1.2f becomes 255.
    /// </summary>
    [Serializable]
    public struct Color : IEquatable<Color>
    {
        private byte r, g, b, a;

        private static byte Canale(int v) { return (byte)(v < 0 ? 0 : (v > 255 ? 255 : v)); }
        private static byte Canale(float v) { return Canale((int)Math.Round(v * 255.0)); }

        public Color(int r, int g, int b) : this(r, g, b, 255) { }
        public Color(int r, int g, int b, int alpha)
        {
            this.r = Canale(r); this.g = Canale(g); this.b = Canale(b); this.a = Canale(alpha);
        }
        public Color(float r, float g, float b) : this(r, g, b, 1f) { }
        public Color(float r, float g, float b, float alpha)
        {
            this.r = Canale(r); this.g = Canale(g); this.b = Canale(b); this.a = Canale(alpha);
        }
        public Color(Vector3 vector) : this(vector.X, vector.Y, vector.Z, 1f) { }

        public byte R { get { return r; } set { r = value; } }
        public byte G { get { return g; } set { g = value; } }
        public byte B { get { return b; } set { b = value; } }
        public byte A { get { return a; } set { a = value; } }

        public Vector3 ToVector3() { return new Vector3(r / 255f, g / 255f, b / 255f); }

        public static Color Lerp(Color value1, Color value2, float amount)
        {
            return new Color(
                (int)Math.Round(MathHelper.Lerp(value1.r, value2.r, amount)),
                (int)Math.Round(MathHelper.Lerp(value1.g, value2.g, amount)),
                (int)Math.Round(MathHelper.Lerp(value1.b, value2.b, amount)),
                (int)Math.Round(MathHelper.Lerp(value1.a, value2.a, amount)));
        }

        public static Color Black { get { return new Color(0, 0, 0); } }
        public static Color White { get { return new Color(255, 255, 255); } }
        public static Color Red { get { return new Color(255, 0, 0); } }
        public static Color Green { get { return new Color(0, 128, 0); } }
        public static Color Blue { get { return new Color(0, 0, 255); } }
        public static Color Brown { get { return new Color(165, 42, 42); } }
        public static Color GreenYellow { get { return new Color(173, 255, 47); } }
        public static Color Lavender { get { return new Color(230, 230, 250); } }
        public static Color LightGray { get { return new Color(211, 211, 211); } }
        public static Color LightPink { get { return new Color(255, 182, 193); } }
        public static Color LightSeaGreen { get { return new Color(32, 178, 170); } }
        public static Color WhiteSmoke { get { return new Color(245, 245, 245); } }
        public static Color Transparent { get { return new Color(0, 0, 0, 0); } }

        public static bool operator ==(Color x, Color y) { return x.Equals(y); }
        public static bool operator !=(Color x, Color y) { return !x.Equals(y); }
        public bool Equals(Color other) { return r == other.r && g == other.g && b == other.b && a == other.a; }
        public override bool Equals(object obj) { return obj is Color && Equals((Color)obj); }
        public override int GetHashCode() { return (r << 24) | (g << 16) | (b << 8) | a; }
        public override string ToString() { return "{R:" + r + " G:" + g + " B:" + b + " A:" + a + "}"; }
    }
}
