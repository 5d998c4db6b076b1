/*
 * Describes a one-byte logical column of a dBase table. Its descriptor goes to DbfWriter, and for
 * each record the value is read from DbfTable as a nullable bool and handed to the writer.
 */
using System;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 [Serializable()]
 internal sealed class DbfBoolean : DbfField
 {
  #region Constructors
  internal DbfBoolean()
  {
  }

  internal DbfBoolean(string n)
   : base(n)
  {
  }

  internal DbfBoolean(DbfBoolean e)
   : base(e)
  {
  }
  #endregion Constructors

  #region Methods
  internal override DBaseFieldType FieldType
  {
   get
   {
    return DBaseFieldType.Logical;
   }
  }

  internal override short ByteLength
  {
   get
   {
    return 1;
   }
  }

  internal override void WriteDescriptor(DbfWriter w)
  {
   w.WriteBooleanDescriptor(this);
  }

  internal override void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t)
  {
   // Null here means the shape has no value or the value could not be turned into a bool; the
   // writer receives it unchanged.
   bool? val = t.ReadBooleanAttribute(iShape, iField);
   w.WriteBooleanRecord(iShape, val);
  }

  internal override DbfField Clone()
  {
   return new DbfBoolean(this);
  }
  #endregion Methods
 }
}
