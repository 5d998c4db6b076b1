/*
 * Holds one PolyLineZ record: a bounding box with Z and M ranges, part start indexes and 3D
 * points. GetLengthInBytes sizes the record for ShpWriter, ComputeBox rebuilds the cached box from
 * the points, and UpdateBox widens a shared box from this shape. The copy constructor copies the
 * arrays and each point, leaving an array null where the source's is null.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [System.Serializable()]
 internal sealed class PolyLineZ : Shp.SHPRecordContents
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
  internal PolyLineZ()
   : base(SHPShapeType.PolyLineZ)
  {
   Box = new SHPBoundingBoxZ();
   Parts = null;
   Points = null;
  }

  internal PolyLineZ(PolyLineZ e)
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
   // With 3 parts and 10 points, the sum below adds 32+4+4+12+160+16+80+16+80 = 404 bytes to this
   // base length.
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
   // The box is reset first, so null Points leaves it empty. Rerun this after Points change so
   // UpdateBox does not rely on an old box.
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

   // The cached box stands in for the points only when it has XY, Z and M values; otherwise each
   // point is added in turn.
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
   w.WritePolyLineZ(this);
  }
  #endregion Methods
 }
}
