/*
 * Part kinds for triangle and ring parts, numbered 0 to 5 in declaration order.
 */
using System;

namespace MideVan.Shp
{
    [Serializable]
    internal enum SHPPartype
    {
        TriangleStrip,
        TriangleFan,
        OuterRing,
        InnerRing,
        FirstRing,
        Ring
    };
}
