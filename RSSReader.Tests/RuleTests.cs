/*
 * Checks the rules the adapters keep with the database. Original values guard updates and deletes,
 * and names outside code page 1252 survive a round trip. Null arguments for non-null columns are
 * refused, ClearBeforeFill decides whether Fill keeps the rows already in the table, and a row
 * read back can be deleted by the values it holds.
 */
using System;
using System.Data;
using RSSReader.rssDataSetTableAdapters;
using Xunit;

namespace RSSReader.Tests {
    
    /// <summary>The rules that the C# library's adapters rest on.</summary>
    [Collection("StandIn")]
    public class RuleTests {
        
        [Fact]
        public void StaleOriginalValuesChangeNothingOrThrowDBConcurrencyException() {
            FolderTableAdapter folders = new FolderTableAdapter();
            folders.Insert("Stale kept");
            rssDataSet.FolderDataTable read = folders.GetData();
            DataRow row = Assert.Single(StandIn.Rows(read, "FolderName", "Stale kept"));
            int id = (int)row["FolderID"];
            
            // With an original name the row no longer has, the direct Update and Delete calls
            // change nothing and return 0 instead of throwing.
            Assert.Equal(0, folders.Update("Stale changed", id, "Stale other", id));
            Assert.Equal(0, folders.Delete(id, "Stale other"));
            Assert.Equal("Stale kept", Assert.Single(StandIn.Rows(folders.GetData(), "FolderID", id))["FolderName"]);
            
            // This direct call plays another user changing the row, so the original name held in
            // read no longer matches the database. Saving the table then changes 0 rows and
            // throws, and the database keeps the other user's name.
            Assert.Equal(1, folders.Update("Changed elsewhere", id, "Stale kept", id));
            row["FolderName"] = "Changed here";
            Assert.Throws<DBConcurrencyException>(() => folders.Update(read));
            Assert.Equal("Changed elsewhere", Assert.Single(StandIn.Rows(folders.GetData(), "FolderID", id))["FolderName"]);
        }
        
        [Fact]
        public void FolderNamesOutsideCodePage1252AreKeptAndSaved() {
            FolderTableAdapter folders = new FolderTableAdapter();
            // Cyrillic letters are not in code page 1252, so this name would come back changed if
            // it were sent or returned as varchar.
            folders.Insert("Новости");
            rssDataSet.FolderDataTable read = folders.GetData();
            DataRow row = Assert.Single(StandIn.Rows(read, "FolderName", "Новости"));
            
            row["FolderName"] = "Новости, прочитанные";
            Assert.Equal(1, folders.Update(read));
            Assert.Equal("Новости, прочитанные", Assert.Single(StandIn.Rows(folders.GetData(), "FolderID", row["FolderID"]))["FolderName"]);
        }
        
        [Fact]
        public void NullWhereTheColumnIsNotNullThrowsArgumentNullException() {
            DateTime day = new DateTime(2026, 5, 1);
            // The ParamName shows that the third argument of Update is the original name.
            Assert.Equal("Original_FolderName", Assert.Throws<ArgumentNullException>(() => new FolderTableAdapter().Update("Name", 1, null, 1)).ParamName);
            Assert.Equal("URL", Assert.Throws<ArgumentNullException>(() => new ChannelTableAdapter().Insert("Title", null, day, 1)).ParamName);
        }
        
        [Fact]
        public void FillAppendsOrReplacesAsClearBeforeFillSays() {
            FolderTableAdapter folders = new FolderTableAdapter();
            folders.Insert("Filled");
            rssDataSet.FolderDataTable table = new rssDataSet.FolderDataTable();
            table.Rows.Add(null, "Only in memory");
            int count = folders.GetData().Rows.Count;
            
            folders.ClearBeforeFill = false;
            // Fill returns the count of rows it read, not the count of rows in the table, and
            // keeping the in-memory row makes the table one row larger.
            Assert.Equal(count, folders.Fill(table));
            Assert.Equal(count + 1, table.Rows.Count);
            
            folders.ClearBeforeFill = true;
            // With clearing on, the in-memory row is gone and the table holds only the rows just
            // read.
            Assert.Equal(count, folders.Fill(table));
            Assert.Empty(StandIn.Rows(table, "FolderName", "Only in memory"));
        }
        
        [Fact]
        public void ARowJustReadCanBeDeletedByItsOriginalValues() {
            ChannelTableAdapter channels = new ChannelTableAdapter();
            // At 1/300 s per tick, 789 ms becomes 237 ticks and comes back as 790 ms, so the
            // delete below passes the values read back rather than the ones inserted.
            channels.Insert("Read and deleted", "http://deleted.example", new DateTime(2026, 6, 1, 12, 34, 56, 789), 1);
            DataRow row = Assert.Single(StandIn.Rows(channels.GetData(), "Title", "Read and deleted"));
            
            Assert.Equal(1, channels.Delete((int)row["ChannelID"], (string)row["Title"], (string)row["URL"], (DateTime)row["LastUpdated"], (int)row["FolderID"]));
            Assert.Empty(StandIn.Rows(channels.GetData(), "ChannelID", row["ChannelID"]));
        }
    }
}
