/*
 * Holds one multipatch shape record: a bounding box with Z and M ranges, part start indexes, a
 * type per part and 3D points. GetLengthInBytes sizes the record for the writer, and ComputeBox
 * rebuilds the cached box from the points. UpdateBox widens a shared box from this shape, using
 * the cached box when it is complete. The copy constructor copies every array and point, so the
 * copy shares none of them with its source.
 */
using System;
using System.Linq;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class MultiPatch : SHPRecordContents
 {

  #region Properties
  internal SHPBoundingBoxZ Box
  {
   get; set;
  }

  internal int[] Parts
  {
   get; set;
  }

  internal Shp.SHPPartype[] PartTypes
  {
   get; set;
  }

  internal SHPPointZ[] Points
  {
   get; set;
  }

  #endregion Properties

  #region Constructors
  internal MultiPatch()
   : base(SHPShapeType.MultiPatch)
  {
   Box = new SHPBoundingBoxZ();
   Parts = null;
   PartTypes = null;
   Points = null;
  }

  internal MultiPatch(MultiPatch e)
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

   if (!ReferenceEquals(e.PartTypes, null))
   {
    PartTypes = new SHPPartype[e.PartTypes.Length];
    for (int iP = 0; iP < e.PartTypes.Length; iP++)
    {
     PartTypes[iP] = e.PartTypes[iP];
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
    // Counts only parts that have both a start index and a type: 3 indexes and 2 types give 2, and
    // a null array on either side gives 0.
    if (!ReferenceEquals(Parts, null) && !ReferenceEquals(PartTypes, null))
    {
     return Math.Min(Parts.Length, PartTypes.Length);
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
   // With 2 parts, 2 part types and 5 points, the sum below adds 32+4+4+8+8+80+16+40+16+40 = 248
   // bytes to this base length.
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
   // add PartTypes
   if (!ReferenceEquals(PartTypes, null))
   {
    lenBytes += 2 * 2 * PartTypes.Length;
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
   // The box is reset first, so with no points it stays empty. Call this after replacing Points,
   // or UpdateBox may use a stale box.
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

   // The cached box is used only when it holds XY, Z and M values; otherwise every point is
   // included one by one.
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
   w.WriteMultiPatch(this);
  }
  #endregion Methods
 }
}
