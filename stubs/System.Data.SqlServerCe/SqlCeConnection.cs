// Stands in for SQL Server Compact 3.5 on Mono: a connection to an .sdf file, which here is a
// SQLite database opened through Mono.Data.Sqlite.
using System.Data.Common;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeConnection : DbConnection
    {
        private readonly SqliteConnection m_inner = new SqliteConnection();
        private string m_connectionString;

        internal SqliteConnection Inner
        {
            get { return m_inner; }
        }

        /// <summary>
        /// SQL Server Compact opens only an existing file, where SQLite would create an empty one.
        /// </summary>
        public override string ConnectionString
        {
            get { return m_connectionString; }
            set
            {
                m_connectionString = value;
                m_inner.ConnectionString = ToSqlite(value);
            }
        }

        internal static string ToSqlite(string connectionString)
        {
            return connectionString.TrimEnd(';') + ";FailIfMissing=True";
        }

        public override string Database
        {
            get { return m_inner.Database; }
        }

        public override string DataSource
        {
            get { return m_inner.DataSource; }
        }

        /// <summary>
        /// Gives SQLite's version, where SQL Server Compact gives its own engine's version.
        /// </summary>
        public override string ServerVersion
        {
            get { return m_inner.ServerVersion; }
        }

        public override ConnectionState State
        {
            get { return m_inner.State; }
        }

        public override void ChangeDatabase(string databaseName)
        {
            m_inner.ChangeDatabase(databaseName);
        }

        /// <summary>
        /// A missing file fails here with Mono.Data.Sqlite's exception, not with the SqlCeException
        /// that SQL Server Compact throws.
        /// </summary>
        public override void Open()
        {
            m_inner.Open();
        }

        public override void Close()
        {
            m_inner.Close();
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            return new SqlCeTransaction(this, m_inner.BeginTransaction(isolationLevel));
        }

        protected override DbCommand CreateDbCommand()
        {
            return new SqlCeCommand { Connection = this };
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
