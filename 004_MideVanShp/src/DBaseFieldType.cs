/*
 * Kinds of dBase attribute columns, with zero meaning an unrecognized kind.
 */
using System;

namespace MideVan.Shp
{
    [Serializable]
    internal enum DBaseFieldType
    {
        Unknown = 0,
        String = 1,
        Integer = 2,
        Double = 3,
        Logical = 4
    }
}
