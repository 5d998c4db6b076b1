/*
 * Holds one PolygonZ record: a bounding box with Z and M ranges, part start indexes and 3D points.
 * GetLengthInBytes sizes the record, ComputeBox rebuilds the cached box, UpdateBox widens a shared
 * box, and Write hands the shape to ShpWriter, as in the other Z shapes. The copy constructor
 * copies each array and point.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [System.Serializable()]
 internal sealed class PolygonZ : Shp.SHPRecordContents
 {
  #region Properties
  internal Shp.SHPBoundingBoxZ Box
  {
   get; set;
  }

  internal int[] Parts
  {
   get; set;
  }

  internal Shp.SHPPointZ[] Points
  {
   get; set;
  }


  #endregion Properties

  #region Constructors
  internal PolygonZ()
   : base(SHPShapeType.PolygonZ)
  {
   Box = new SHPBoundingBoxZ();
   Parts = null;
   Points = null;
  }

  internal PolygonZ(PolygonZ e)
   : base(e)
  {
   Box = new SHPBoundingBoxZ(e.Box);

   if (!ReferenceEquals(e.Parts, null))
   {
    Parts = new int[e.Parts.Length];
    for (int iP = 0; iP < e.Parts.Length; iP++)
    {
     Parts[iP] = e.Parts[iP];
    }
   }

   if (!ReferenceEquals(e.Points, null))
   {
    Points = new SHPPointZ[e.Points.Length];
    for (int iP = 0; iP < e.Points.Length; iP++)
    {
     // Each point is copied through its own constructor, so the copy holds its own point objects
     // rather than the source's.
     Points[iP] = new SHPPointZ(e.Points[iP]);
    }
   }
  }
  #endregion Constructors

  #region Methods
  internal int NumParts
  {
   get
   {
    if (!ReferenceEquals(Parts, null))
    {
     return Parts.Length;
    }
    return 0;
   }
  }

  internal int NumPoints
  {
   get
   {
    if (!ReferenceEquals(Points, null))
    {
     return Points.Length;
    }
    return 0;
   }
  }

  internal override int GetLengthInBytes()
  {
   // With 1 part and 4 points, the sum below adds 32+4+4+4+64+16+32+16+32 = 204 bytes to this base
   // length.
   int lenBytes = SHPRecordContents.ByteLength;

   // add BoundingBox
   lenBytes += 4 * 8;
   // add NumParts
   lenBytes += 2 * 2;
   // add NumPoints
   lenBytes += 2 * 2;
   // add Parts
   if (!ReferenceEquals(Parts, null))
   {
    lenBytes += 2 * 2 * Parts.Length;
   }
   // add Points
   if (!ReferenceEquals(Points, null))
   {
    lenBytes += 2 * 8 * Points.Length;
   }
   // add Z Range
   lenBytes += 2 * 8;
   // add Z array
   if (!ReferenceEquals(Points, null))
   {
    lenBytes += 8 * Points.Length;
   }
   // add M Range
   lenBytes += 2 * 8;
   // add M array
   if (!ReferenceEquals(Points, null))
   {
    lenBytes += 8 * Points.Length;
   }

   return lenBytes;
  }

  internal void ComputeBox()
  {
   // The box is reset first, so null Points leaves it empty. Call this again after changing Points
   // so UpdateBox does not reuse an old box.
   this.Box = new SHPBoundingBoxZ();
   if (ReferenceEquals(Points, null))
   {
    return;
   }
   foreach (var i in Points)
   {
    this.Box.Include(i);
   }
  }

  internal override void UpdateBox(SHPBoundingBoxZ box)
  {
   if (ReferenceEquals(Points, null))
   {
    return;
   }

   // The shape's own box is merged in only when it has XY, Z and M values; otherwise each point is
   // included in turn.
   if (this.Box.HasValue && this.Box.HasValueZ && this.Box.HasValueM)
   {
    box.Include(this.Box);
    return;
   }

   foreach (var i in Points)
   {
    box.Include(i);
   }
  }

  internal override void Write(ShpWriter w)
  {
   w.WritePolygonZ(this);
  }
  #endregion Methods
 }
}
