// Stand-in for the enumerations of XNA Framework 4 (Microsoft.Xna.Framework and
// Microsoft.Xna.Framework.Graphics; not available for net48 here) that the MideVan 3D view and its
// callers name: device settings, face culling and texture addressing.
using System;

namespace Microsoft.Xna.Framework
{
    [Flags]
    public enum DisplayOrientation
    {
        Default = 0,
        LandscapeLeft = 1,
        LandscapeRight = 2,
        Portrait = 4
    }
}

namespace Microsoft.Xna.Framework.Graphics
{
    public enum SurfaceFormat
    {
        Color, Bgr565, Bgra5551, Bgra4444, Dxt1, Dxt3, Dxt5, NormalizedByte2, NormalizedByte4,
        Rgba1010102, Rg32, Rgba64, Alpha8, Single, Vector2, Vector4, HalfSingle, HalfVector2,
        HalfVector4, HdrBlendable
    }

    public enum DepthFormat { None, Depth16, Depth24, Depth24Stencil8 }

    public enum PresentInterval { Default, One, Two, Immediate }

    public enum RenderTargetUsage { DiscardContents, PreserveContents, PlatformContents }

    public enum CullMode { None, CullClockwiseFace, CullCounterClockwiseFace }

    public enum TextureAddressMode { Wrap, Clamp, Mirror }
}
