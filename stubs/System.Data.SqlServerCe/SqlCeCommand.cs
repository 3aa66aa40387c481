// Stands in for SQL Server Compact 3.5 on Mono: a command on a SqlCeConnection. It rewrites the
// SQL Server Compact forms that LINQ to SQL writes into SQLite's and runs them through
// Mono.Data.Sqlite; parameters are SQLite's own.
using System.Data.Common;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeCommand : DbCommand
    {
        private static readonly Regex s_top = new Regex(@"TOP \((?<count>@?\w+)\) ");

        private readonly SqliteCommand m_inner = new SqliteCommand();
        private SqlCeConnection m_connection;
        private SqlCeTransaction m_transaction;

        public override string CommandText { get; set; }

        public override int CommandTimeout
        {
            get { return m_inner.CommandTimeout; }
            set { m_inner.CommandTimeout = value; }
        }

        public override CommandType CommandType
        {
            get { return m_inner.CommandType; }
            set { m_inner.CommandType = value; }
        }

        public override bool DesignTimeVisible { get; set; }

        public override UpdateRowSource UpdatedRowSource { get; set; }

        protected override DbConnection DbConnection
        {
            get { return m_connection; }
            set { m_connection = (SqlCeConnection)value; }
        }

        protected override DbTransaction DbTransaction
        {
            get { return m_transaction; }
            set { m_transaction = (SqlCeTransaction)value; }
        }

        protected override DbParameterCollection DbParameterCollection
        {
            get { return m_inner.Parameters; }
        }

        protected override DbParameter CreateDbParameter()
        {
            return m_inner.CreateParameter();
        }

        public override void Cancel()
        {
            m_inner.Cancel();
        }

        public override void Prepare()
        {
        }

        public override int ExecuteNonQuery()
        {
            return Bind().ExecuteNonQuery();
        }

        public override object ExecuteScalar()
        {
            return Bind().ExecuteScalar();
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            return new SqlCeDataReader(Bind().ExecuteReader(behavior));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_inner.Dispose();
            base.Dispose(disposing);
        }

        private SqliteCommand Bind()
        {
            m_inner.Connection = m_connection == null ? null : m_connection.Inner;
            m_inner.Transaction = m_transaction == null ? null : m_transaction.Inner;
            m_inner.CommandText = ToSqlite(CommandText);
            return m_inner;
        }

        /// <summary>
        /// CONVERT(Int,@@IDENTITY) becomes CAST(last_insert_rowid() AS Int), any other
        /// CONVERT(type,x) becomes CAST(x AS type), and SELECT TOP (n) becomes a LIMIT n at the
        /// end of the same SELECT (the end of the text or the parenthesis that closes the subquery).
        /// </summary>
        internal static string ToSqlite(string sql)
        {
            sql = sql.Replace("@@IDENTITY", "last_insert_rowid()");

            int start;
            while ((start = sql.IndexOf("CONVERT(", StringComparison.Ordinal)) >= 0)
            {
                int open = start + "CONVERT(".Length;
                int comma = FindTopLevel(sql, open, ',');
                int close = FindTopLevel(sql, comma + 1, ')');
                sql = sql.Substring(0, start) + "CAST(" + sql.Substring(comma + 1, close - comma - 1).Trim() +
                      " AS " + sql.Substring(open, comma - open).Trim() + ")" + sql.Substring(close + 1);
            }

            MatchCollection tops = s_top.Matches(sql);
            for (int i = tops.Count - 1; i >= 0; i--)
            {
                Match top = tops[i];
                sql = sql.Remove(top.Index, top.Length);
                int end = FindTopLevel(sql, top.Index, ')');
                sql = sql.Insert(end, " LIMIT " + top.Groups["count"].Value);
            }
            return sql;
        }

        /// <summary>
        /// The index of the first wanted character outside nested parentheses, or the end of the
        /// text when there is none.
        /// </summary>
        private static int FindTopLevel(string sql, int from, char wanted)
        {
            int depth = 0;
            for (int i = from; i < sql.Length; i++)
            {
                char c = sql[i];
                if (depth == 0 && c == wanted)
                    return i;
                if (c == '(')
                    depth++;
                else if (c == ')')
                    depth--;
            }
            return sql.Length;
        }
    }
}
