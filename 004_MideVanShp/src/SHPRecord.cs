/*
 * Pairs a record header with its shape contents, and measures and writes the two as one unit. The
 * header's ContentLength is counted in 16-bit words, so a byte size is halved when a record is
 * built and doubled again when it is measured.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class SHPRecord
 {
  #region Properties
  internal Shp.SHPRecordHeader Header
  {
   get; set;
  }

  internal Shp.SHPRecordContents Contents
  {
   get; set;
  }

  #endregion Properties

  #region Constructors
  internal SHPRecord()
  {
   Header = null;
   Contents = null;
  }

  /// <summary>
  /// The header is derived from the contents: Point contents of 4 + 16 = 20 bytes give
  /// ContentLength 10.
  /// </summary>
  internal SHPRecord(int rn, SHPRecordContents c)
  {
   Header = new SHPRecordHeader();
   Header.RecordNumber = rn;
   Header.ContentLength = c.GetLengthInBytes() / 2; // 16bits = 2bytes
   Contents = c;
  }

  internal SHPRecord(SHPRecordHeader h, SHPRecordContents c)
  {
   Header = h;
   Contents = c;
  }

  /// <summary>
  /// Both references are shared with the source record, so changes to its header or contents show
  /// through here.
  /// </summary>
  internal SHPRecord(SHPRecord e)
  {
   Header = e.Header;
   Contents = e.Contents;
  }
  #endregion Constructors

  #region Methods
  /// <summary>
  /// Header must be set first. A Point record gives 8 + 10 * 2 = 28 bytes.
  /// </summary>
  internal int GetLengthInBytes()
  {
   int lenBytes = SHPRecordHeader.ByteLength;
   // compensate for 16bit word representation
   lenBytes += Header.ContentLength * 2;
   return lenBytes;
  }

  /// <summary>
  /// The header is written before the contents, so the bytes appear in that order.
  /// </summary>
  internal void Write(ShpWriter w)
  {
   // write header
   w.WriteRecordHeader(Header);
   // write contents
   Contents.Write(w);
  }
  #endregion Methods


 }
}
