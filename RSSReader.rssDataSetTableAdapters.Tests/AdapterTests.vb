'''<summary>Each adapter's calls, and the saving of an rssDataSet's edits, through the adapters as a caller uses them.</summary>
<Collection("StandIn")>
Public Class AdapterTests
    
    ''' <summary>
    ''' A fixed date and time, written by the inserts and compared with what GetData reads back;
    ''' xUnit makes a new instance for each test, so every test sees the same value.
    ''' </summary>
    Private ReadOnly day As New Date(2026, 12, 1, 8, 30, 0)
    
    ''' <summary>
    ''' Every test in the StandIn collection shares one database, so rows are found by names used
    ''' only in this test and then by their IDs, never by counts.
    ''' </summary>
    <Fact>
    Public Sub FoldersAreReadAddedRenamedAndRemoved()
        Dim folders As New FolderTableAdapter
        ' Insert returns the number of rows written and not the new ID, which is why the rows are
        ' read back and found by name.
        Assert.Equal(1, folders.Insert("Folder first"))
        Assert.Equal(1, folders.Insert("Folder second"))
        Dim read As DataTable = folders.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "FolderName", "Folder first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "FolderName", "Folder second"))
        
        ' The new name and ID come first, then the original name and ID that the stored row must
        ' still hold; these originals match exactly one row here.
        Assert.Equal(1, folders.Update("Folder renamed", first("FolderID"), "Folder first", first("FolderID")))
        ' Delete matches on the original ID and name, so the name must be the one just read.
        Assert.Equal(1, folders.Delete(second("FolderID"), "Folder second"))
        
        read = folders.GetData()
        ' Assert.Equal(Of Object) is used because the row indexer returns Object.
        Assert.Equal(Of Object)("Folder renamed", Assert.Single(StandIn.Rows(read, "FolderID", first("FolderID")))("FolderName"))
        Assert.Empty(StandIn.Rows(read, "FolderID", second("FolderID")))
    End Sub
    
    <Fact>
    Public Sub ChannelsAreReadAddedChangedAndRemoved()
        Dim channels As New ChannelTableAdapter
        ' The last argument fills the FolderID column, as the ItemArray check below shows by
        ' column position.
        Assert.Equal(1, channels.Insert("Channel first", "http://channel.example/1", day, 7))
        Assert.Equal(1, channels.Insert("Channel second", "http://channel.example/2", day, 7))
        Dim read As DataTable = channels.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "Title", "Channel first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "Title", "Channel second"))
        Assert.Equal(Of Object)("http://channel.example/1", first("URL"))
        Assert.Equal(Of Object)(day, first("LastUpdated"))
        
        ' The five new values (title, URL, date, FolderID, ChannelID) come first, then the five
        ' originals in the same order.
        Assert.Equal(1, channels.Update("Channel changed", "http://channel.example/3", day.AddDays(1), 8, first("ChannelID"), "Channel first", "http://channel.example/1", day, 7, first("ChannelID")))
        Assert.Equal(1, channels.Delete(second("ChannelID"), "Channel second", "http://channel.example/2", day, 7))
        
        read = channels.GetData()
        Dim changed As DataRow = Assert.Single(StandIn.Rows(read, "ChannelID", first("ChannelID")))
        ' ItemArray follows ChannelDataTable's column order: ChannelID, Title, URL, LastUpdated,
        ' FolderID.
        Assert.Equal(New Object() {first("ChannelID"), "Channel changed", "http://channel.example/3", day.AddDays(1), 8}, changed.ItemArray)
        Assert.Empty(StandIn.Rows(read, "ChannelID", second("ChannelID")))
    End Sub
    
    <Fact>
    Public Sub NewsItemsAreReadAddedChangedAndRemoved()
        Dim newsItems As New NewsItemTableAdapter
        Assert.Equal(1, newsItems.Insert("News first", "About the first", "http://news.example/1", day, 5))
        ' Nothing for Description and Link is stored as NULL and read back as DBNull.Value.
        Assert.Equal(1, newsItems.Insert("News second", Nothing, Nothing, day, 5))
        Dim read As DataTable = newsItems.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "Title", "News first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "Title", "News second"))
        Assert.Equal(New Object() {"About the first", "http://news.example/1"}, {first("Description"), first("Link")})
        Assert.Equal(New Object() {DBNull.Value, DBNull.Value}, {second("Description"), second("Link")})
        
        ' After the new values and ID come originals for title, link, date, channel and ID; no
        ' original description is passed, so the description plays no part in finding the row.
        Assert.Equal(1, newsItems.Update("News changed", "Changed", "http://news.example/3", day.AddHours(1), 6, first("NewsItemID"), "News first", "http://news.example/1", day, 5, first("NewsItemID")))
        ' An original link of Nothing matches the NULL link stored for the second item.
        Assert.Equal(1, newsItems.Delete(second("NewsItemID"), "News second", Nothing, day, 5))
        
        read = newsItems.GetData()
        Dim changed As DataRow = Assert.Single(StandIn.Rows(read, "NewsItemID", first("NewsItemID")))
        Assert.Equal(New Object() {first("NewsItemID"), "News changed", "Changed", "http://news.example/3", day.AddHours(1), 6}, changed.ItemArray)
        Assert.Empty(StandIn.Rows(read, "NewsItemID", second("NewsItemID")))
    End Sub
    
    <Fact>
    Public Sub DiagramsAreReadAddedChangedAndRemoved()
        Dim diagrams As New sysdiagramsTableAdapter
        ' The arguments are name, principal_id, version and definition, and the database supplies
        ' diagram_id.
        Assert.Equal(1, diagrams.Insert("Diagram first", 1, 2, New Byte() {1, 2, 3}))
        Assert.Equal(1, diagrams.Insert("Diagram second", 1, Nothing, New Byte() {4}))
        Dim read As DataTable = diagrams.GetData()
        Dim first As DataRow = Assert.Single(StandIn.Rows(read, "name", "Diagram first"))
        Dim second As DataRow = Assert.Single(StandIn.Rows(read, "name", "Diagram second"))
        Assert.Equal(New Byte() {1, 2, 3}, first("definition"))
        Assert.Equal(DBNull.Value, second("version"))
        
        Assert.Equal(1, diagrams.Update("Diagram changed", 3, 4, New Byte() {9, 8}, "Diagram first", 1, first("diagram_id"), 2, first("diagram_id")))
        ' The original version Nothing matches the NULL version that the second insert stored.
        Assert.Equal(1, diagrams.Delete("Diagram second", 1, second("diagram_id"), Nothing))
        
        read = diagrams.GetData()
        Dim changed As DataRow = Assert.Single(StandIn.Rows(read, "diagram_id", first("diagram_id")))
        Assert.Equal(New Object() {"Diagram changed", 3, first("diagram_id"), 4, New Byte() {9, 8}}, changed.ItemArray)
        Assert.Empty(StandIn.Rows(read, "diagram_id", second("diagram_id")))
    End Sub
    
    ''' <summary>
    ''' A DataSet holding added, changed and deleted rows is saved through each adapter, and then
    ''' the single-row, row-array and table overloads are checked on what is still pending.
    ''' </summary>
    <Fact>
    Public Sub TheEditsOfAnRssDataSetAreSaved()
        Dim folders As New FolderTableAdapter
        Dim channels As New ChannelTableAdapter
        Dim newsItems As New NewsItemTableAdapter
        Dim diagrams As New sysdiagramsTableAdapter
        folders.Insert("Saved to rename")
        folders.Insert("Saved to remove")
        Dim data As New rssDataSet
        folders.Fill(data.Tables("Folder"))
        ' Nothing for the identity column gives the row the table's next negative ID until the
        ' save puts the database's ID in its place.
        Dim folder As DataRow = data.Tables("Folder").Rows.Add(Nothing, "Saved added")
        ' Editing and deleting rows filled from the database keeps their original values, which
        ' the adapters match on.
        Assert.Single(StandIn.Rows(data.Tables("Folder"), "FolderName", "Saved to rename"))("FolderName") = "Saved renamed"
        Assert.Single(StandIn.Rows(data.Tables("Folder"), "FolderName", "Saved to remove")).Delete()
        Dim channel As DataRow = data.Tables("Channel").Rows.Add(Nothing, "Saved channel", "http://saved.example", day, folder("FolderID"))
        Dim item As DataRow = data.Tables("NewsItem").Rows.Add(Nothing, "Saved item", Nothing, Nothing, day, 1)
        Dim diagram As DataRow = data.Tables("sysdiagrams").Rows.Add("Saved diagram", 1, Nothing, 1, New Byte() {5})
        
        ' 3 counts one added, one renamed and one deleted folder; each Update saves only its own
        ' table, although other tables also hold pending rows.
        Assert.Equal(3, folders.Update(data))
        Assert.Equal(1, channels.Update(data))
        Assert.Equal(1, newsItems.Update(data))
        Assert.Equal(1, diagrams.Update(data))
        
        Dim read As DataTable = folders.GetData()
        ' The added folder can be found by folder("FolderID") only because the save wrote the
        ' database's ID back into the row.
        Assert.Equal(Of Object)("Saved added", Assert.Single(StandIn.Rows(read, "FolderID", folder("FolderID")))("FolderName"))
        Assert.Single(StandIn.Rows(read, "FolderName", "Saved renamed"))
        Assert.Empty(StandIn.Rows(read, "FolderName", "Saved to remove"))
        Assert.Equal(Of Object)("Saved channel", Assert.Single(StandIn.Rows(channels.GetData(), "ChannelID", channel("ChannelID")))("Title"))
        Assert.Equal(Of Object)("Saved item", Assert.Single(StandIn.Rows(newsItems.GetData(), "NewsItemID", item("NewsItemID")))("Title"))
        Assert.Equal(Of Object)("Saved diagram", Assert.Single(StandIn.Rows(diagrams.GetData(), "diagram_id", diagram("diagram_id")))("name"))
        
        item("Title") = "Saved item changed"
        ' The earlier save accepted this item's changes, so only the title edit is pending.
        Assert.Equal(1, newsItems.Update(item))
        channel.Delete()
        diagram.Delete()
        Assert.Equal(1, channels.Update(New DataRow() {channel}))
        ' The table overload finds only the deleted diagram pending and returns 1.
        Assert.Equal(1, diagrams.Update(data.Tables("sysdiagrams")))
        Assert.Single(StandIn.Rows(newsItems.GetData(), "Title", "Saved item changed"))
        Assert.Empty(StandIn.Rows(channels.GetData(), "Title", "Saved channel"))
        Assert.Empty(StandIn.Rows(diagrams.GetData(), "name", "Saved diagram"))
    End Sub
End Class
