/*
 * Describes a text column whose width is used unclamped as its byte length. Each record's value is
 * read from DbfTable as text and handed to the writer with that width.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class DbfString : DbfField
 {
  #region Properties
  internal byte Width
  {
   get; set;
  }

  #endregion Properties

  #region Constructors
  internal DbfString()
   : this(string.Empty, 0)
  {
  }

  internal DbfString(string n, byte w)
   : base(n)
  {
   Width = w;
  }

  internal DbfString(DbfString e)
   : base(e)
  {
   Width = e.Width;
  }
  #endregion Constructors

  #region Methods
  internal override DBaseFieldType FieldType
  {
   get
   {
    return DBaseFieldType.String;
   }
  }

  internal override short ByteLength
  {
   get
   {
    return (short)Width;
   }
  }

  internal override void WriteDescriptor(DbfWriter w)
  {
   w.WriteStringDescriptor(this);
  }

  internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
  {
   // Any stored value is turned into text with ToString, so a number is written as its string
   // form; a missing value arrives as null.
   string val = t.ReadStringAttribute(iShape, iField);
   w.WriteStringRecord(iShape, val, Width);
  }

  internal override DbfField Clone()
  {
   return new DbfString(this);
  }
  #endregion Methods
 }
}
