/*
 * Abstract base for one dBase field: each subclass reports its type and byte length, writes its
 * descriptor and record data through a DbfWriter, and supplies its own typed copy.
 */
using System;
using System.Diagnostics.CodeAnalysis;

namespace MideVan.Shp
{
    [Serializable]
    internal abstract class DbfField : ICloneable
    {
        internal string Name { get; set; }

        internal abstract DBaseFieldType FieldType { get; }

        internal abstract short ByteLength { get; }

        /// <summary>
        /// Chains to the named constructor so an unnamed field starts with an empty name rather
        /// than null.
        /// </summary>
        protected DbfField() : this(String.Empty)
        {}

        protected DbfField(string n)
        {
            Name = n;
        }

        protected DbfField(DbfField e)
        {
            Name = e.Name;
        }

        internal abstract void WriteDescriptor(DbfWriter w);

        internal abstract void WriteRecord(DbfWriter w, int iShape, int iField, DbfTable t);

        #region ICloneable Members

        /// <summary>
        /// Explicit interface implementation that forwards to the abstract typed Clone, so a copy
        /// made through ICloneable comes from the subclass.
        /// </summary>
        object ICloneable.Clone()
        {
            return Clone();
        }

        internal abstract DbfField Clone();

        #endregion
    }
}
