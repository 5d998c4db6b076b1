/*
 * Describes a whole-number column whose width is stored as given and read back capped at 19. The
 * capped width is the byte length and the width the writer formats each record's value to. That
 * value is read from DbfTable as a nullable int.
 */
using System;
using System.Linq;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class DbfInteger : DbfField
 {
  #region Constructors
  internal DbfInteger()
   : this(string.Empty, 0)
  {
  }

  internal DbfInteger(string n, byte w)
   : base(n)
  {
   m_w = w;
  }

  internal DbfInteger(DbfInteger e)
   : base(e)
  {
   m_w = e.m_w;
  }
  #endregion Constructors

  #region Methods
  #region Properties
  private byte m_w;
  internal byte Width
  {
   get
   {
    // A stored width of 25 reads as 19, so ByteLength is 19 while StoredWidth still gives 25.
    return Math.Max((byte)0, Math.Min(m_w, (byte)19));
   }
   set
   {
    m_w = value;
   }
  }

  /// <summary>
  /// The width as given, before the cap: the bytes the field takes in a record read from a file.
  /// </summary>
  internal byte StoredWidth
  {
   get
   {
    return m_w;
   }
  }
  #endregion Properties

  internal override DBaseFieldType FieldType
  {
   get
   {
    return DBaseFieldType.Integer;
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
   w.WriteIntegerDescriptor(this);
  }

  internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
  {
   // Null when the shape has no value or the value could not be converted to an int.
   int? val = t.ReadIntegerAttribute(iShape, iField);
   w.WriteIntegerRecord(iShape, val, Width);
  }

  internal override DbfField Clone()
  {
   return new DbfInteger(this);
  }
  #endregion Methods
 }
}
