/*
 * Describes a column of a type not otherwise handled, known only by its width. Its descriptor has
 * its own writer call. Each record's value is read as text and written exactly as a string column
 * of the same width would be.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class DbfUnknown : DbfField
 {
  #region Properties
  internal byte Width
  {
   get; set;
  }

  #endregion Properties

  #region Constructors
  internal DbfUnknown()
   : this(string.Empty, 0)
  {
  }

  internal DbfUnknown(string n, byte w)
   : base(n)
  {
   Width = w;
  }

  internal DbfUnknown(DbfUnknown e)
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
    return DBaseFieldType.Unknown;
   }
  }

  internal override short ByteLength
  {
   get
   {
    // The width is not clamped, so it is taken as the byte length exactly as set.
    return (short)Width;
   }
  }

  internal override void WriteDescriptor(DbfWriter w)
  {
   w.WriteUnknownDescriptor(this);
  }

  internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
  {
   string val = t.ReadStringAttribute(iShape, iField);
   w.WriteStringRecord(iShape, val, Width);
  }

  internal override DbfField Clone()
  {
   return new DbfUnknown(this);
  }
  #endregion Methods
 }
}
