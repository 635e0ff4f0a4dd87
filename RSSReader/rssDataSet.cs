namespace RSSReader {
    
    /// <summary>
    ///The rss database's tables in memory, filled and saved by the TableAdapters.
    ///</summary>
    public class rssDataSet : global::System.Data.DataSet {
        
        public rssDataSet() : base("rssDataSet") {
            this.Tables.Add(new FolderDataTable());
            this.Tables.Add(new ChannelDataTable());
        }
        
        /// <summary>
        ///Adds the table's identity column as its primary key, counting down from -1 so that rows added
        ///in memory never clash with the IDs that the database gives.
        ///</summary>
        private static void AddIdentity(global::System.Data.DataTable table, string name) {
            global::System.Data.DataColumn column = table.Columns.Add(name, typeof(int));
            column.AutoIncrement = true;
            column.AutoIncrementSeed = -1;
            column.AutoIncrementStep = -1;
            table.PrimaryKey = new global::System.Data.DataColumn[] { column };
        }
        
        public class FolderDataTable : global::System.Data.DataTable {
            
            public FolderDataTable() : base("Folder") {
                AddIdentity(this, "FolderID");
                this.Columns.Add("FolderName", typeof(string));
            }
        }
        
        public class ChannelDataTable : global::System.Data.DataTable {
            
            public ChannelDataTable() : base("Channel") {
                AddIdentity(this, "ChannelID");
                this.Columns.Add("Title", typeof(string));
                this.Columns.Add("URL", typeof(string));
                this.Columns.Add("LastUpdated", typeof(global::System.DateTime));
                this.Columns.Add("FolderID", typeof(int));
            }
        }
    }
}
