// Stands in for SQL Server Compact 3.5 on Mono: the provider factory that LINQ to SQL finds under
// the invariant name System.Data.SqlServerCe.3.5 (registered in each host's app.config).
using System.Data.Common;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeProviderFactory : DbProviderFactory
    {
        public static readonly SqlCeProviderFactory Instance = new SqlCeProviderFactory();

        public override DbConnection CreateConnection()
        {
            return new SqlCeConnection();
        }
    }
}
