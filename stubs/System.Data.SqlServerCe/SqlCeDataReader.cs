// Stands in for SQL Server Compact 3.5 on Mono: the reader type LINQ to SQL looks up beside the
// connection class. It reads through Mono.Data.Sqlite and converts each value to the type asked
// for, since SQLite keeps integers as 64-bit and computed columns carry no declared type.
using System.Collections;
using System.Data.Common;
using System.Globalization;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeDataReader : DbDataReader
    {
        private readonly SqliteDataReader m_inner;

        internal SqlCeDataReader(SqliteDataReader inner)
        {
            m_inner = inner;
        }

        public override int Depth
        {
            get { return m_inner.Depth; }
        }

        public override int FieldCount
        {
            get { return m_inner.FieldCount; }
        }

        public override bool HasRows
        {
            get { return m_inner.HasRows; }
        }

        public override bool IsClosed
        {
            get { return m_inner.IsClosed; }
        }

        public override int RecordsAffected
        {
            get { return m_inner.RecordsAffected; }
        }

        public override object this[int ordinal]
        {
            get { return GetValue(ordinal); }
        }

        public override object this[string name]
        {
            get { return GetValue(GetOrdinal(name)); }
        }

        public override bool Read()
        {
            return m_inner.Read();
        }

        public override bool NextResult()
        {
            return m_inner.NextResult();
        }

        public override void Close()
        {
            m_inner.Close();
        }

        public override DataTable GetSchemaTable()
        {
            return m_inner.GetSchemaTable();
        }

        public override IEnumerator GetEnumerator()
        {
            return new DbEnumerator(this);
        }

        public override string GetName(int ordinal)
        {
            return m_inner.GetName(ordinal);
        }

        public override int GetOrdinal(string name)
        {
            return m_inner.GetOrdinal(name);
        }

        public override string GetDataTypeName(int ordinal)
        {
            return m_inner.GetDataTypeName(ordinal);
        }

        public override Type GetFieldType(int ordinal)
        {
            return m_inner.GetFieldType(ordinal);
        }

        public override bool IsDBNull(int ordinal)
        {
            return m_inner.IsDBNull(ordinal);
        }

        public override object GetValue(int ordinal)
        {
            return m_inner.GetValue(ordinal);
        }

        public override int GetValues(object[] values)
        {
            return m_inner.GetValues(values);
        }

        /// <summary>
        /// SQL Server Compact's typed getters do no conversion and throw InvalidCastException when
        /// the stored type differs. These getters, down to GetString, pass the value through
        /// Convert with the invariant culture instead. So a 64-bit SQLite integer read by GetInt32
        /// is narrowed, and one out of range throws OverflowException.
        /// </summary>
        public override bool GetBoolean(int ordinal)
        {
            return Convert.ToBoolean(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override byte GetByte(int ordinal)
        {
            return Convert.ToByte(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override char GetChar(int ordinal)
        {
            return Convert.ToChar(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override short GetInt16(int ordinal)
        {
            return Convert.ToInt16(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override int GetInt32(int ordinal)
        {
            return Convert.ToInt32(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override long GetInt64(int ordinal)
        {
            return Convert.ToInt64(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override float GetFloat(int ordinal)
        {
            return Convert.ToSingle(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override double GetDouble(int ordinal)
        {
            return Convert.ToDouble(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override decimal GetDecimal(int ordinal)
        {
            return Convert.ToDecimal(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override DateTime GetDateTime(int ordinal)
        {
            return Convert.ToDateTime(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        public override string GetString(int ordinal)
        {
            return Convert.ToString(GetValue(ordinal), CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// SQL Server Compact gives back only a stored uniqueidentifier. Here a Guid may also be
        /// parsed from the column's text, and text that is no Guid throws FormatException.
        /// </summary>
        public override Guid GetGuid(int ordinal)
        {
            object value = GetValue(ordinal);
            return value is Guid ? (Guid)value : new Guid(Convert.ToString(value, CultureInfo.InvariantCulture));
        }

        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length)
        {
            return m_inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        }

        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length)
        {
            return m_inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
