'''<summary>One test a job of the Visual Basic library (V1 to V5), through the adapters as a caller uses them.</summary>
<Collection("StandIn")>
Public Class JobTests
    
    Private ReadOnly day As New Date(2026, 12, 1, 8, 30, 0)
    
    <Fact>
    Public Sub V1_FoldersAreReadAddedRenamedAndRemoved()
        Dim folders As New FolderTableAdapter
        Assert.Equal(1, folders.Insert("V1 first"))
        Assert.Equal(1, folders.Insert("V1 second"))
        Dim read As DataTable = folders.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "FolderName", "V1 first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "FolderName", "V1 second"))
        
        Assert.Equal(1, folders.Update("V1 renamed", first("FolderID"), "V1 first", first("FolderID")))
        Assert.Equal(1, folders.Delete(second("FolderID"), "V1 second"))
        
        read = folders.GetData()
        Assert.Equal(Of Object)("V1 renamed", Assert.Single(StandIn.Rows(read, "FolderID", first("FolderID")))("FolderName"))
        Assert.Empty(StandIn.Rows(read, "FolderID", second("FolderID")))
    End Sub
    
    <Fact>
    Public Sub V2_ChannelsAreReadAddedChangedAndRemoved()
        Dim channels As New ChannelTableAdapter
        Assert.Equal(1, channels.Insert("V2 first", "http://v2.example/1", day, 7))
        Assert.Equal(1, channels.Insert("V2 second", "http://v2.example/2", day, 7))
        Dim read As DataTable = channels.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "Title", "V2 first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "Title", "V2 second"))
        Assert.Equal(Of Object)("http://v2.example/1", first("URL"))
        Assert.Equal(Of Object)(day, first("LastUpdated"))
        
        Assert.Equal(1, channels.Update("V2 changed", "http://v2.example/3", day.AddDays(1), 8, first("ChannelID"), "V2 first", "http://v2.example/1", day, 7, first("ChannelID")))
        Assert.Equal(1, channels.Delete(second("ChannelID"), "V2 second", "http://v2.example/2", day, 7))
        
        read = channels.GetData()
        Dim changed As DataRow = Assert.Single(StandIn.Rows(read, "ChannelID", first("ChannelID")))
        Assert.Equal(New Object() {first("ChannelID"), "V2 changed", "http://v2.example/3", day.AddDays(1), 8}, changed.ItemArray)
        Assert.Empty(StandIn.Rows(read, "ChannelID", second("ChannelID")))
    End Sub
    
    <Fact>
    Public Sub V3_NewsItemsAreReadAddedChangedAndRemoved()
        Dim newsItems As New NewsItemTableAdapter
        Assert.Equal(1, newsItems.Insert("V3 first", "About the first", "http://v3.example/1", day, 5))
        Assert.Equal(1, newsItems.Insert("V3 second", Nothing, Nothing, day, 5))
        Dim read As DataTable = newsItems.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "Title", "V3 first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "Title", "V3 second"))
        Assert.Equal(New Object() {"About the first", "http://v3.example/1"}, {first("Description"), first("Link")})
        Assert.Equal(New Object() {DBNull.Value, DBNull.Value}, {second("Description"), second("Link")})
        
        Assert.Equal(1, newsItems.Update("V3 changed", "Changed", "http://v3.example/3", day.AddHours(1), 6, first("NewsItemID"), "V3 first", "http://v3.example/1", day, 5, first("NewsItemID")))
        Assert.Equal(1, newsItems.Delete(second("NewsItemID"), "V3 second", Nothing, day, 5))
        
        read = newsItems.GetData()
        Dim changed As DataRow = Assert.Single(StandIn.Rows(read, "NewsItemID", first("NewsItemID")))
        Assert.Equal(New Object() {first("NewsItemID"), "V3 changed", "Changed", "http://v3.example/3", day.AddHours(1), 6}, changed.ItemArray)
        Assert.Empty(StandIn.Rows(read, "NewsItemID", second("NewsItemID")))
    End Sub
    
    <Fact>
    Public Sub V4_DiagramsAreReadAddedChangedAndRemoved()
        Dim diagrams As New sysdiagramsTableAdapter
        Assert.Equal(1, diagrams.Insert("V4 first", 1, 2, New Byte() {1, 2, 3}))
        Assert.Equal(1, diagrams.Insert("V4 second", 1, Nothing, New Byte() {4}))
        Dim read As DataTable = diagrams.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "name", "V4 first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "name", "V4 second"))
        Assert.Equal(New Byte() {1, 2, 3}, first("definition"))
        Assert.Equal(DBNull.Value, second("version"))
        
        Assert.Equal(1, diagrams.Update("V4 changed", 3, 4, New Byte() {9, 8}, "V4 first", 1, first("diagram_id"), 2, first("diagram_id")))
        Assert.Equal(1, diagrams.Delete("V4 second", 1, second("diagram_id"), Nothing))
        
        read = diagrams.GetData()
        Dim changed As DataRow = Assert.Single(StandIn.Rows(read, "diagram_id", first("diagram_id")))
        Assert.Equal(New Object() {"V4 changed", 3, first("diagram_id"), 4, New Byte() {9, 8}}, changed.ItemArray)
        Assert.Empty(StandIn.Rows(read, "diagram_id", second("diagram_id")))
    End Sub
    
    <Fact>
    Public Sub V5_TheEditsOfAnRssDataSetAreSaved()
        Dim folders As New FolderTableAdapter
        Dim channels As New ChannelTableAdapter
        Dim newsItems As New NewsItemTableAdapter
        Dim diagrams As New sysdiagramsTableAdapter
        folders.Insert("V5 to rename")
        folders.Insert("V5 to remove")
        Dim data As New rssDataSet
        folders.Fill(data.Tables("Folder"))
        Dim folder As DataRow = data.Tables("Folder").Rows.Add(Nothing, "V5 added")
        Assert.Single(StandIn.Rows(data.Tables("Folder"), "FolderName", "V5 to rename"))("FolderName") = "V5 renamed"
        Assert.Single(StandIn.Rows(data.Tables("Folder"), "FolderName", "V5 to remove")).Delete()
        Dim channel As DataRow = data.Tables("Channel").Rows.Add(Nothing, "V5 channel", "http://v5.example", day, folder("FolderID"))
        Dim item As DataRow = data.Tables("NewsItem").Rows.Add(Nothing, "V5 item", Nothing, Nothing, day, 1)
        Dim diagram As DataRow = data.Tables("sysdiagrams").Rows.Add("V5 diagram", 1, Nothing, 1, New Byte() {5})
        
        Assert.Equal(3, folders.Update(data))
        Assert.Equal(1, channels.Update(data))
        Assert.Equal(1, newsItems.Update(data))
        Assert.Equal(1, diagrams.Update(data))
        
        Dim read As DataTable = folders.GetData()
        Assert.Equal(Of Object)("V5 added", Assert.Single(StandIn.Rows(read, "FolderID", folder("FolderID")))("FolderName"))
        Assert.Single(StandIn.Rows(read, "FolderName", "V5 renamed"))
        Assert.Empty(StandIn.Rows(read, "FolderName", "V5 to remove"))
        Assert.Equal(Of Object)("V5 channel", Assert.Single(StandIn.Rows(channels.GetData(), "ChannelID", channel("ChannelID")))("Title"))
        Assert.Equal(Of Object)("V5 item", Assert.Single(StandIn.Rows(newsItems.GetData(), "NewsItemID", item("NewsItemID")))("Title"))
        Assert.Equal(Of Object)("V5 diagram", Assert.Single(StandIn.Rows(diagrams.GetData(), "diagram_id", diagram("diagram_id")))("name"))
        
        item("Title") = "V5 item changed"
        Assert.Equal(1, newsItems.Update(item))
        channel.Delete()
        diagram.Delete()
        Assert.Equal(1, channels.Update(New DataRow() {channel}))
        Assert.Equal(1, diagrams.Update(data.Tables("sysdiagrams")))
        Assert.Single(StandIn.Rows(newsItems.GetData(), "Title", "V5 item changed"))
        Assert.Empty(StandIn.Rows(channels.GetData(), "Title", "V5 channel"))
        Assert.Empty(StandIn.Rows(diagrams.GetData(), "name", "V5 diagram"))
    End Sub
End Class
