/*
 * Holds the 100-byte index file header. The file code and version are fixed, set once in the
 * constructor, alongside the file length, shape type and overall bounding box. The copy
 * constructor puts the box into a new object, so the two headers can be widened apart.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class SHXFileHeader
 {
  #region Properties
  internal readonly static int ByteLength = 100;
  internal int FileCode
  {
   get; private set;
  }

  internal int FileLength
  {
   get; set;
  }

  internal int Version
  {
   get; private set;
  }

  internal Shp.SHPShapeType ShapeType
  {
   get; set;
  }

  internal Shp.SHPBoundingBoxZ BoundingBox
  {
   get; set;
  }

  #endregion Properties

  #region Constructors
  internal SHXFileHeader()
  {
   FileCode = 9994;
   FileLength = 0;
   Version = 1000;
   ShapeType = SHPShapeType.NullShape;
   BoundingBox = new SHPBoundingBoxZ();
  }

  internal SHXFileHeader(SHXFileHeader e)
  {
   FileCode = e.FileCode;
   FileLength = e.FileLength;
   Version = e.Version;
   ShapeType = e.ShapeType;
   BoundingBox = new SHPBoundingBoxZ(e.BoundingBox);
  }
  #endregion Constructors
 }
}
