// Stand-in for SQL Server Compact's SqlCeEngine (placeholder surface; filled by the SQLite adapter).
namespace System.Data.SqlServerCe
{
    public enum RepairOption
    {
        DeleteCorruptedRows = 0,
        RecoverCorruptedRows = 1
    }

    public class SqlCeException : System.Data.Common.DbException
    {
        public SqlCeException(string message) : base(message)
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

        public bool Verify()
        {
            throw new NotImplementedException();
        }

        public void Repair(string connectionString, RepairOption options)
        {
            throw new NotImplementedException();
        }
    }
}
