/*
 * Holds one 8-byte index entry: the offset of a shape record and its content length. The copy
 * constructor copies both values.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class SHXRecord
 {
  #region Properties
  internal readonly static int ByteLength = 8;
  internal int Offset
  {
   get; set;
  }

  internal int ContentLength
  {
   get; set;
  }

  #endregion Properties

  #region Constructors
  internal SHXRecord()
  {
   Offset = 0;
   ContentLength = 0;
  }

  internal SHXRecord(SHXRecord e)
  {
   Offset = e.Offset;
   ContentLength = e.ContentLength;
  }
  #endregion Constructors
 }
}
