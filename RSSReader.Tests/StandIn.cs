using System;
using System.Data;
using System.IO;
using System.Linq;
using Xunit;

namespace RSSReader.Tests {
    
    /// <summary>
    ///Starts the SQL Server stand-in from stubs/ once for the test assembly, on a fresh database file and on
    ///the port that the library's settings name (1433), and stops it at the end.
    ///</summary>
    public sealed class StandIn : IDisposable {
        
        private readonly string databaseFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".db");
        
        private readonly SqlServer.TdsServer server;
        
        public StandIn() {
            this.server = new SqlServer.TdsServer(this.databaseFile);
            this.server.Start();
        }
        
        public void Dispose() {
            this.server.Dispose();
            File.Delete(this.databaseFile);
        }
        
        /// <summary>The rows of the table whose column holds the value.</summary>
        public static DataRow[] Rows(DataTable table, string column, object value) {
            return table.Rows.Cast<DataRow>().Where(row => row[column].Equals(value)).ToArray();
        }
    }
    
    [CollectionDefinition("StandIn")]
    public class StandInCollection : ICollectionFixture<StandIn> {
    }
}
