/*
 * Describes a numeric column written with a fixed width and number of decimals. Both are stored as
 * given but read back clamped. The clamped values set the byte length and shape the text the
 * writer produces for each record's value, which DbfTable supplies as a nullable double.
 */
using System;
using System.Linq;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class DbfDouble : DbfField
 {
  #region Constructors
  internal DbfDouble()
   : this(string.Empty, 0, 0)
  {
  }

  internal DbfDouble(string n, byte w, byte d)
   : base(n)
  {
   m_w = w;
   m_d = d;
  }

  internal DbfDouble(DbfDouble e)
   : base(e)
  {
   m_w = e.m_w;
   m_d = e.m_d;
  }
  #endregion Constructors

  #region Methods
  #region Properties
  private byte m_w;
  internal byte Width
  {
   get
   {
    // Caps the width at 19: a stored 25 reads as 19, so ByteLength is 19 while StoredWidth stays
    // 25.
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

  private byte m_d;
  internal byte Decimals
  {
   get
   {
    // Width 10 with 4 decimals gives a limit of 8 and keeps the 4 decimals; width 5 with 6
    // decimals cuts them to 3.
    byte dmax = (byte)(Width - (byte)2); // sign and decimal point are in width
    dmax = Math.Min((byte)15, dmax);
    return Math.Max((byte)0, Math.Min(m_d, dmax));
   }
   set
   {
    m_d = value;
   }
  }
  #endregion Properties

  internal override DBaseFieldType FieldType
  {
   get
   {
    return DBaseFieldType.Double;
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
   w.WriteDoubleDescriptor(this);
  }

  internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
  {
   double? val = t.ReadDoubleAttribute(iShape, iField);
   w.WriteDoubleRecord(iShape, val, Width, Decimals);
  }

  internal override DbfField Clone()
  {
   return new DbfDouble(this);
  }
  #endregion Methods
 }
}
