using System;
using System.Data;
using RSSReader.rssDataSetTableAdapters;
using Xunit;

namespace RSSReader.Tests {
    
    /// <summary>One test a job of the C# library (C1 to C3), through the adapters as a caller uses them.</summary>
    [Collection("StandIn")]
    public class JobTests {
        
        private readonly DateTime day = new DateTime(2026, 12, 1, 8, 30, 0);
        
        [Fact]
        public void C1_FoldersAreReadAddedRenamedAndRemoved() {
            FolderTableAdapter folders = new FolderTableAdapter();
            Assert.Equal(1, folders.Insert("C1 first"));
            Assert.Equal(1, folders.Insert("C1 second"));
            DataTable read = folders.GetData();
            int first = (int)Assert.Single(StandIn.Rows(read, "FolderName", "C1 first"))["FolderID"];
            int second = (int)Assert.Single(StandIn.Rows(read, "FolderName", "C1 second"))["FolderID"];
            
            Assert.Equal(1, folders.Update("C1 renamed", first, "C1 first", first));
            Assert.Equal(1, folders.Delete(second, "C1 second"));
            
            read = folders.GetData();
            Assert.Equal("C1 renamed", Assert.Single(StandIn.Rows(read, "FolderID", first))["FolderName"]);
            Assert.Empty(StandIn.Rows(read, "FolderID", second));
        }
        
        [Fact]
        public void C2_ChannelsAreReadAddedChangedAndRemoved() {
            ChannelTableAdapter channels = new ChannelTableAdapter();
            Assert.Equal(1, channels.Insert("C2 first", "http://c2.example/1", day, 7));
            Assert.Equal(1, channels.Insert("C2 second", "http://c2.example/2", day, 7));
            DataTable read = channels.GetData();
            DataRow first = Assert.Single(StandIn.Rows(read, "Title", "C2 first"));
            int second = (int)Assert.Single(StandIn.Rows(read, "Title", "C2 second"))["ChannelID"];
            int id = (int)first["ChannelID"];
            Assert.Equal(new object[] { id, "C2 first", "http://c2.example/1", day, 7 }, first.ItemArray);
            
            Assert.Equal(1, channels.Update("C2 changed", "http://c2.example/3", day.AddDays(1), 8, id, "C2 first", "http://c2.example/1", day, 7, id));
            Assert.Equal(1, channels.Delete(second, "C2 second", "http://c2.example/2", day, 7));
            
            read = channels.GetData();
            Assert.Equal(new object[] { id, "C2 changed", "http://c2.example/3", day.AddDays(1), 8 }, Assert.Single(StandIn.Rows(read, "ChannelID", id)).ItemArray);
            Assert.Empty(StandIn.Rows(read, "ChannelID", second));
        }
        
        [Fact]
        public void C3_TheEditsOfAnRssDataSetAreSaved() {
            FolderTableAdapter folders = new FolderTableAdapter();
            ChannelTableAdapter channels = new ChannelTableAdapter();
            folders.Insert("C3 to rename");
            folders.Insert("C3 to remove");
            rssDataSet data = new rssDataSet();
            folders.Fill((rssDataSet.FolderDataTable)data.Tables["Folder"]);
            DataRow folder = data.Tables["Folder"].Rows.Add(null, "C3 added");
            Assert.True((int)folder["FolderID"] < 0);
            Assert.Single(StandIn.Rows(data.Tables["Folder"], "FolderName", "C3 to rename"))["FolderName"] = "C3 renamed";
            Assert.Single(StandIn.Rows(data.Tables["Folder"], "FolderName", "C3 to remove")).Delete();
            
            Assert.Equal(3, folders.Update(data));
            DataRow channel = data.Tables["Channel"].Rows.Add(null, "C3 channel", "http://c3.example", day, folder["FolderID"]);
            Assert.Equal(1, channels.Update((rssDataSet.ChannelDataTable)data.Tables["Channel"]));
            
            DataTable read = folders.GetData();
            Assert.Equal("C3 added", Assert.Single(StandIn.Rows(read, "FolderID", folder["FolderID"]))["FolderName"]);
            Assert.Single(StandIn.Rows(read, "FolderName", "C3 renamed"));
            Assert.Empty(StandIn.Rows(read, "FolderName", "C3 to remove"));
            Assert.Equal(folder["FolderID"], Assert.Single(StandIn.Rows(channels.GetData(), "ChannelID", channel["ChannelID"]))["FolderID"]);
            
            channel["Title"] = "C3 channel changed";
            Assert.Equal(1, channels.Update(channel));
            Assert.Single(StandIn.Rows(channels.GetData(), "Title", "C3 channel changed"));
            channel.Delete();
            Assert.Equal(1, channels.Update(new DataRow[] { channel }));
            Assert.Empty(StandIn.Rows(channels.GetData(), "Title", "C3 channel changed"));
        }
    }
}
