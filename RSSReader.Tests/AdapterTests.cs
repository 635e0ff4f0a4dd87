/*
 * Checks the Folder and Channel adapters against the database served by the StandIn fixture. The
 * first two tests call Insert, Update, Delete and GetData directly. The third saves an
 * rssDataSet's added, changed and deleted rows through Fill and the Update overloads. Every test
 * in the StandIn collection shares one database for the whole run, so each test reads back only
 * the rows it made, by names that no other test uses.
 */
using System;
using System.Data;
using RSSReader.rssDataSetTableAdapters;
using Xunit;

namespace RSSReader.Tests {
    
    /// <summary>Each adapter's calls, and the saving of an rssDataSet's edits, through the adapters as a caller uses them.</summary>
    [Collection("StandIn")]
    public class AdapterTests {
        
        /// <summary>
        /// Whole seconds survive the datetime type's 1/300 s ticks unchanged, so the ItemArray
        /// comparisons below can use this value as it stands.
        /// </summary>
        private readonly DateTime day = new DateTime(2026, 12, 1, 8, 30, 0);
        
        [Fact]
        public void FoldersAreReadAddedRenamedAndRemoved() {
            FolderTableAdapter folders = new FolderTableAdapter();
            Assert.Equal(1, folders.Insert("Folder first"));
            Assert.Equal(1, folders.Insert("Folder second"));
            DataTable read = folders.GetData();
            // Single fails if the name appears twice, which would happen if another test in the
            // shared database inserted the same name.
            int first = (int)Assert.Single(StandIn.Rows(read, "FolderName", "Folder first"))["FolderID"];
            int second = (int)Assert.Single(StandIn.Rows(read, "FolderName", "Folder second"))["FolderID"];
            
            // Update takes the new name, then the row's ID, then the name the row must still hold,
            // then the ID again. It returns the count of rows it changed, which is 1 here because
            // the stored name still matches.
            Assert.Equal(1, folders.Update("Folder renamed", first, "Folder first", first));
            Assert.Equal(1, folders.Delete(second, "Folder second"));
            
            read = folders.GetData();
            Assert.Equal("Folder renamed", Assert.Single(StandIn.Rows(read, "FolderID", first))["FolderName"]);
            Assert.Empty(StandIn.Rows(read, "FolderID", second));
        }
        
        [Fact]
        public void ChannelsAreReadAddedChangedAndRemoved() {
            ChannelTableAdapter channels = new ChannelTableAdapter();
            Assert.Equal(1, channels.Insert("Channel first", "http://channel.example/1", day, 7));
            Assert.Equal(1, channels.Insert("Channel second", "http://channel.example/2", day, 7));
            DataTable read = channels.GetData();
            DataRow first = Assert.Single(StandIn.Rows(read, "Title", "Channel first"));
            int second = (int)Assert.Single(StandIn.Rows(read, "Title", "Channel second"))["ChannelID"];
            int id = (int)first["ChannelID"];
            Assert.Equal(new object[] { id, "Channel first", "http://channel.example/1", day, 7 }, first.ItemArray);
            
            // The new values come first, then the ID and every original value, which must all
            // still match the stored row, then the ID again.
            Assert.Equal(1, channels.Update("Channel changed", "http://channel.example/3", day.AddDays(1), 8, id, "Channel first", "http://channel.example/1", day, 7, id));
            Assert.Equal(1, channels.Delete(second, "Channel second", "http://channel.example/2", day, 7));
            
            read = channels.GetData();
            Assert.Equal(new object[] { id, "Channel changed", "http://channel.example/3", day.AddDays(1), 8 }, Assert.Single(StandIn.Rows(read, "ChannelID", id)).ItemArray);
            Assert.Empty(StandIn.Rows(read, "ChannelID", second));
        }
        
        [Fact]
        public void TheEditsOfAnRssDataSetAreSaved() {
            FolderTableAdapter folders = new FolderTableAdapter();
            ChannelTableAdapter channels = new ChannelTableAdapter();
            folders.Insert("Saved to rename");
            folders.Insert("Saved to remove");
            rssDataSet data = new rssDataSet();
            folders.Fill((rssDataSet.FolderDataTable)data.Tables["Folder"]);
            // Passing null lets FolderID's auto-increment fill it, counting down from -1, so the
            // new row gets a negative ID that cannot clash with the database's IDs.
            DataRow folder = data.Tables["Folder"].Rows.Add(null, "Saved added");
            Assert.True((int)folder["FolderID"] < 0);
            Assert.Single(StandIn.Rows(data.Tables["Folder"], "FolderName", "Saved to rename"))["FolderName"] = "Saved renamed";
            Assert.Single(StandIn.Rows(data.Tables["Folder"], "FolderName", "Saved to remove")).Delete();
            
            // Three rows change: the added folder is inserted, the renamed one updated and the
            // removed one deleted. After the insert, the added row holds the ID the database gave
            // instead of its negative one, which the later checks rely on.
            Assert.Equal(3, folders.Update(data));
            // The channel is added only after the folders are saved, so its FolderID is the
            // folder's database ID rather than the in-memory negative one.
            DataRow channel = data.Tables["Channel"].Rows.Add(null, "Saved channel", "http://saved.example", day, folder["FolderID"]);
            Assert.Equal(1, channels.Update((rssDataSet.ChannelDataTable)data.Tables["Channel"]));
            
            DataTable read = folders.GetData();
            Assert.Equal("Saved added", Assert.Single(StandIn.Rows(read, "FolderID", folder["FolderID"]))["FolderName"]);
            Assert.Single(StandIn.Rows(read, "FolderName", "Saved renamed"));
            Assert.Empty(StandIn.Rows(read, "FolderName", "Saved to remove"));
            Assert.Equal(folder["FolderID"], Assert.Single(StandIn.Rows(channels.GetData(), "ChannelID", channel["ChannelID"]))["FolderID"]);
            
            channel["Title"] = "Saved channel changed";
            // After the previous save the row is Unchanged, so saving this single row sends only
            // the title edit.
            Assert.Equal(1, channels.Update(channel));
            Assert.Single(StandIn.Rows(channels.GetData(), "Title", "Saved channel changed"));
            channel.Delete();
            Assert.Equal(1, channels.Update(new DataRow[] { channel }));
            // A deleted row's current values can no longer be read, so the check searches by the
            // title as a literal.
            Assert.Empty(StandIn.Rows(channels.GetData(), "Title", "Saved channel changed"));
        }
    }
}
