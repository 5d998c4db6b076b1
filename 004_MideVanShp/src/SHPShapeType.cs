/*
 * The shapefile format's numeric shape type codes. Each Z variant is its plain type's code plus
 * 10, and each M variant is the plain code plus 20.
 */
using System;

namespace MideVan.Shp
{
    [Serializable]
    internal enum SHPShapeType
    {
        NullShape = 0,
        Point = 1,
        PolyLine = 3,
        Polygon = 5,
        MultiPoint = 8,
        PointZ = 11,
        PolyLineZ = 13,
        PolygonZ = 15,
        MultiPointZ = 18,
        PointM = 21,
        PolyLineM = 23,
        PolygonM = 25,
        MultiPointM = 28,
        MultiPatch = 31
    };
}
