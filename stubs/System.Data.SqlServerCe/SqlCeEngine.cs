// Stands in for SQL Server Compact 3.5 on Mono: SqlCeEngine checks and repairs an .sdf file,
// which here is a SQLite database, through Mono.Data.Sqlite.
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using System.Linq;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public enum RepairOption
    {
        DeleteCorruptedRows = 0,
        RecoverCorruptedRows = 1
    }

    public class SqlCeException : DbException
    {
        public SqlCeException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }

    public class SqlCeEngine
    {
        public SqlCeEngine()
        {
        }

        public SqlCeEngine(string connectionString)
        {
            LocalConnectionString = connectionString;
        }

        public string LocalConnectionString { get; set; }

        /// <summary>
        /// True when SQLite's integrity check passes; false for a damaged file or one that is no
        /// database. A file that cannot be opened (missing) throws, as SQL Server Compact does.
        /// </summary>
        public bool Verify()
        {
            try
            {
                using (var connection = new SqliteConnection(SqlCeConnection.ToSqlite(LocalConnectionString)))
                using (var command = new SqliteCommand("PRAGMA integrity_check", connection))
                {
                    connection.Open();
                    return (string)command.ExecuteScalar() == "ok";
                }
            }
            catch (SqliteException ex)
            {
                if (ex.ErrorCode == SQLiteErrorCode.Corrupt || ex.ErrorCode == SQLiteErrorCode.NotADatabase)
                    return false;
                throw new SqlCeException(ex.Message, ex);
            }
        }

        /// <summary>
        /// Builds a new file from the schema and every row that can still be read, then puts it in
        /// place of the old one (both options keep the readable rows). A file whose schema cannot
        /// be read throws a SqlCeException. connectionString Nothing means LocalConnectionString.
        /// </summary>
        public void Repair(string connectionString, RepairOption options)
        {
            var builder = new DbConnectionStringBuilder { ConnectionString = connectionString ?? LocalConnectionString };
            string damagedPath = (string)builder["Data Source"];
            string repairedPath = damagedPath + ".repair";
            File.Delete(repairedPath);
            try
            {
                using (var repaired = new SqliteConnection("Data Source=" + repairedPath))
                {
                    repaired.Open();
                    Execute(repaired, "ATTACH DATABASE @p0 AS damaged", damagedPath);
                    var schema = Query(repaired, "SELECT type, name, sql FROM damaged.sqlite_master WHERE sql IS NOT NULL AND name NOT LIKE 'sqlite_%' ORDER BY type <> 'table'");
                    foreach (object[] entry in schema)
                        Execute(repaired, (string)entry[2]);
                    foreach (object[] table in schema.Where(entry => (string)entry[0] == "table"))
                        CopyReadableRows(repaired, (string)table[1]);
                    if (Query(repaired, "SELECT name FROM damaged.sqlite_master WHERE name = 'sqlite_sequence'").Count > 0)
                    {
                        // The identity counters, so no id is handed out again.
                        Execute(repaired, "DELETE FROM main.sqlite_sequence");
                        CopyReadableRows(repaired, "sqlite_sequence");
                    }
                    Execute(repaired, "DETACH DATABASE damaged");
                }
                File.Copy(repairedPath, damagedPath, true);
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
            finally
            {
                File.Delete(repairedPath);
            }
        }

        /// <summary>
        /// Copies rows one by one, up to the first damaged page of the table.
        /// </summary>
        private static void CopyReadableRows(SqliteConnection repaired, string table)
        {
            string columns = string.Join(", ", Query(repaired, "PRAGMA damaged.table_info([" + table + "])").Select(column => "[" + column[1] + "]"));
            using (var read = new SqliteCommand("SELECT " + columns + " FROM damaged.[" + table + "]", repaired))
            using (var reader = read.ExecuteReader())
            {
                try
                {
                    while (reader.Read())
                    {
                        var values = new object[reader.FieldCount];
                        reader.GetValues(values);
                        Execute(repaired, "INSERT INTO main.[" + table + "] (" + columns + ") VALUES (" +
                                          string.Join(", ", values.Select((value, i) => "@p" + i)) + ")", values);
                    }
                }
                catch (SqliteException ex)
                {
                    if (ex.ErrorCode != SQLiteErrorCode.Corrupt)
                        throw;
                }
            }
        }

        private static void Execute(SqliteConnection connection, string sql, params object[] values)
        {
            using (var command = new SqliteCommand(sql, connection))
            {
                for (int i = 0; i < values.Length; i++)
                    command.Parameters.AddWithValue("@p" + i, values[i]);
                command.ExecuteNonQuery();
            }
        }

        private static List<object[]> Query(SqliteConnection connection, string sql)
        {
            var rows = new List<object[]>();
            using (var command = new SqliteCommand(sql, connection))
            using (var reader = command.ExecuteReader())
                while (reader.Read())
                {
                    var row = new object[reader.FieldCount];
                    reader.GetValues(row);
                    rows.Add(row);
                }
            return rows;
        }
    }
}
