/*
 * Holds the header values of a dBase table: a day stamp, the record count, the header and
 * per-record byte lengths, and the list of column descriptors. The copy constructor clones each
 * field, so the copy shares no field objects with its source.
 */
using System;
using System.Collections.Generic;
using System.Linq;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [System.Serializable()]
 internal sealed class DbfFileHeader
 {
  #region Properties
  internal static readonly byte Version = 3;
  internal byte Year
  {
   get; set;
  }

  internal byte Month
  {
   get; set;
  }

  internal byte Day
  {
   get; set;
  }

  internal Int32 RecordCount
  {
   get; set;
  }

  internal Int16 HeaderLength
  {
   get; set;
  }

  internal Int16 LengthPerRecord
  {
   get; set;
  }

  internal List<Shp.DbfField> Fields
  {
   get; private set;
  }


  #endregion Properties

  #region Constructors
  internal DbfFileHeader()
  {
   var now = DateTime.UtcNow;
   // The year is kept as years since 1900 so it fits in a byte; Convert.ToByte throws
   // OverflowException once that count passes 255.
   Year = System.Convert.ToByte(now.Year - 1900);
   Month = System.Convert.ToByte(now.Month);
   Day = System.Convert.ToByte(now.Day);
   RecordCount = 0;
   HeaderLength = 0;
   LengthPerRecord = 1;
   Fields = new List<DbfField>();
  }

  internal DbfFileHeader(DbfFileHeader e)
  {
   Year = e.Year;
   Month = e.Month;
   Day = e.Day;
   RecordCount = e.RecordCount;
   HeaderLength = e.HeaderLength;
   LengthPerRecord = e.LengthPerRecord;
   Fields = new List<DbfField>(e.Fields.Count);
   foreach (DbfField f in e.Fields)
   {
    Fields.Add(f.Clone());
   }
  }
  #endregion Constructors
 }
}
