// Stands in for SQL Server Compact 3.5 on Mono: a transaction on a SqlCeConnection, carried out
// by SQLite.
using System.Data.Common;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeTransaction : DbTransaction
    {
        private readonly SqlCeConnection m_connection;
        private readonly SqliteTransaction m_inner;

        internal SqlCeTransaction(SqlCeConnection connection, SqliteTransaction inner)
        {
            m_connection = connection;
            m_inner = inner;
        }

        internal SqliteTransaction Inner
        {
            get { return m_inner; }
        }

        protected override DbConnection DbConnection
        {
            get { return m_connection; }
        }

        public override IsolationLevel IsolationLevel
        {
            get { return m_inner.IsolationLevel; }
        }

        /// <summary>
        /// SQL Server Compact also offers Commit(CommitMode); this stub has only the plain Commit.
        /// </summary>
        public override void Commit()
        {
            m_inner.Commit();
        }

        public override void Rollback()
        {
            m_inner.Rollback();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
