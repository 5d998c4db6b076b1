/*
 * Keeps the attribute rows of the table, one object array per shape index, and a row may be null.
 * Rows go in through SetAttributes and come out whole or one field at a time. The typed readers
 * convert a field to string, int, double or bool, and return null instead of throwing when the
 * field is missing or will not convert. The copy constructor builds new arrays, so the copy's rows
 * change apart from the source's.
 */
using System;
using System.Collections.Generic;

#region using Calrara
using MideVan.Base;
#endregion using Calrara


namespace MideVan.Shp
{
 internal sealed class DbfTable
 {
  #region Properties
  /// <summary>
  /// The key is the shape index; the value is that shape's row, possibly null.
  /// </summary>
  private Dictionary<int, object[]> Records
  {
   get; set;
  }

  public int Count
  {
   get
   {
    return Records.Count;
   }
  }


  #endregion Properties

  #region Constructors
  internal DbfTable()
  {
   Records = new Dictionary<int, object[]>();
  }

  internal DbfTable(DbfTable e)
  {
   Records = new Dictionary<int, object[]>();
   foreach (var po in e.Records)
   {
    object[] val = null;
    if (!ReferenceEquals(po.Value, null))
    {
     val = new object[po.Value.Length];
     for (int i = 0; i < po.Value.Length; i++)
     {
      val[i] = po.Value[i];
      // String, int and double values are converted; any other value, including bool, is
      // copied as is.
      if (po.Value[i] is string)
      {
       val[i] = Convert.ToString(po.Value[i]);
      }
      else if (po.Value[i] is int)
      {
       val[i] = Convert.ToInt32(po.Value[i]);
      }
      else if (po.Value[i] is double)
      {
       val[i] = Convert.ToDouble(po.Value[i]);
      }
     }
    }

    Records.Add(po.Key, val); /* chiave per lo shape a cui fa riferigmento */
   }
  }
  #endregion Constructors

  #region Methods

  internal void SetAttributes(int iShape, params object[] rec)
  {
   // Replaces any row already kept for this shape; an array passed in directly is kept by
   // reference, not copied.
   Records[iShape] = rec;
  }

  /// <summary>
  /// Gli attributi per Shape 
  /// </summary>
  internal object[] GetAttributes(int iShape)
  {
   object[] res = null;
   if (Records.TryGetValue(iShape, out res))
   {
    // Returns the stored array itself, so writing into it changes the table.
    return res;
   }
   return null;
  }

  /// <summary>
  /// Returns null for an unknown shape, a shape stored with no row or a field index out of range,
  /// rather than throwing.
  /// </summary>
  internal object ReadAttribute(int iShape, int iField)
  {
   object[] rec = null;
   if (!Records.TryGetValue(iShape, out rec) || ReferenceEquals(rec, null))
   {
    return null;
   }
   if (iField < 0 || iField >= rec.Length)
   {
    return null;
   }
   return rec[iField];
  }

  internal string ReadStringAttribute(int iShape, int iField)
  {
   object val = ReadAttribute(iShape, iField);
   if (!ReferenceEquals(val, null))
   {
    return val.ToString();
   }
   return null;
  }

  internal int? ReadIntegerAttribute(int iShape, int iField)
  {
   try
   {
    object val = ReadAttribute(iShape, iField);
    if (ReferenceEquals(val, null))
    {
     return null;
    }
    // Convert.ToInt32 rounds a double to the nearest even integer, so 2.5 gives 2 and 3.7 gives 4;
    // text such as "abc" throws and ends as null.
    return System.Convert.ToInt32(val);
   }
   catch (Exception) { }

   return null;
  }

  internal double? ReadDoubleAttribute(int iShape, int iField)
  {
   try
   {
    object val = ReadAttribute(iShape, iField);
    if (ReferenceEquals(val, null))
    {
     return null;
    }
    return System.Convert.ToDouble(val);
   }
   catch (Exception) { }
   return null;
  }

  internal bool? ReadBooleanAttribute(int iShape, int iField)
  {
   try
   {
    object val = ReadAttribute(iShape, iField);
    if (ReferenceEquals(val, null))
    {
     return null;
    }
    // A number gives false for 0 and true otherwise; text must read "True" or "False", ignoring
    // case, or the result is null.
    return System.Convert.ToBoolean(val);
   }
   catch (Exception) { }


   return null;
  }
  #endregion Methods
 }
}
