'''<summary>The rules that the Visual Basic library's adapters rest on.</summary>
<Collection("StandIn")>
Public Class RuleTests
    
    ''' <summary>
    ''' Direct Update and Delete calls whose originals no longer match leave the row as it is and
    ''' return 0 without throwing.
    ''' </summary>
    <Fact>
    Public Sub StaleOriginalValuesChangeNothingAndReturnZero()
        Dim folders As New FolderTableAdapter
        folders.Insert("Stale kept")
        Dim id As Integer = Assert.Single(StandIn.Rows(folders.GetData(), "FolderName", "Stale kept"))("FolderID")
        
        ' The original name "Stale other" differs from the stored "Stale kept", so no row matches.
        Assert.Equal(0, folders.Update("Stale changed", id, "Stale other", id))
        Assert.Equal(0, folders.Delete(id, "Stale other"))
        
        Assert.Equal(Of Object)("Stale kept", Assert.Single(StandIn.Rows(folders.GetData(), "FolderID", id))("FolderName"))
    End Sub
    
    <Fact>
    Public Sub SavingARowChangedSinceItWasReadThrowsDBConcurrencyException()
        Dim channels As New ChannelTableAdapter
        Dim day As New Date(2026, 3, 1)
        channels.Insert("Concurrent", "http://concurrent.example", day, 1)
        Dim read As rssDataSet.ChannelDataTable = channels.GetData()
        Dim row As DataRow = Assert.Single(StandIn.Rows(read, "Title", "Concurrent"))
        ' LastUpdated is moved on in the database after read was filled, so the original date that
        ' read holds for the row is now stale.
        Assert.Equal(1, channels.Update("Concurrent", "http://concurrent.example", day.AddDays(1), 1, row("ChannelID"), "Concurrent", "http://concurrent.example", day, 1, row("ChannelID")))
        
        row("Title") = "Concurrent, changed here"
        ' A save through the table matches no row and, unlike the direct calls, throws
        ' DBConcurrencyException, and the title change is not written.
        Assert.Throws(Of DBConcurrencyException)(Function() channels.Update(read))
        Assert.Empty(StandIn.Rows(channels.GetData(), "Title", "Concurrent, changed here"))
    End Sub
    
    <Fact>
    Public Sub NullAndLargeValuesRoundTrip()
        Dim newsItems As New NewsItemTableAdapter
        Dim day As New Date(2026, 4, 1)
        Dim description As New String("d"c, 9000)
        newsItems.Insert("Unlinked", description, Nothing, day, 1)
        Dim id As Integer = Assert.Single(StandIn.Rows(newsItems.GetData(), "Title", "Unlinked"))("NewsItemID")
        Assert.Equal(Of Object)(description, Assert.Single(StandIn.Rows(newsItems.GetData(), "NewsItemID", id))("Description"))
        
        ' The original link given is not NULL but the stored link is, so nothing changes; the next
        ' call passes Nothing and matches the row.
        Assert.Equal(0, newsItems.Update("Unlinked", Nothing, Nothing, day, 1, id, "Unlinked", "http://not.there", day, 1, id))
        Assert.Equal(1, newsItems.Update("Still unlinked", Nothing, Nothing, day, 1, id, "Unlinked", Nothing, day, 1, id))
        ' Passing Nothing as the new description replaced the 9000-character text with NULL.
        Assert.Equal(DBNull.Value, Assert.Single(StandIn.Rows(newsItems.GetData(), "NewsItemID", id))("Description"))
        Assert.Equal(1, newsItems.Delete(id, "Still unlinked", Nothing, day, 1))
        
        Dim diagrams As New sysdiagramsTableAdapter
        ' Mod 251 keeps each value between 0 and 250, so CByte never overflows; for example, i =
        ' 300 gives 49.
        Dim definition As Byte() = Enumerable.Range(0, 20000).Select(Function(i) CByte(i Mod 251)).ToArray()
        diagrams.Insert("Large", 1, Nothing, definition)
        Dim diagram As DataRow = Assert.Single(StandIn.Rows(diagrams.GetData(), "name", "Large"))
        Assert.Equal(definition, diagram("definition"))
        ' The stored version is NULL, so an original version of 1 matches nothing; the next call
        ' passes Nothing, matches, sets version 1 and clears the definition.
        Assert.Equal(0, diagrams.Update("Large", 1, 1, Nothing, "Large", 1, diagram("diagram_id"), 1, diagram("diagram_id")))
        Assert.Equal(1, diagrams.Update("Large", 1, 1, Nothing, "Large", 1, diagram("diagram_id"), Nothing, diagram("diagram_id")))
        diagram = Assert.Single(StandIn.Rows(diagrams.GetData(), "name", "Large"))
        Assert.Equal(New Object() {1, DBNull.Value}, {diagram("version"), diagram("definition")})
    End Sub
    
    ''' <summary>
    ''' ParamName names new values by column and originals with an Original_ prefix; Description,
    ''' Link, version and definition accept Nothing in these same calls.
    ''' </summary>
    <Fact>
    Public Sub NothingWhereTheColumnIsNotNullThrowsArgumentNullException()
        Dim day As New Date(2026, 5, 1)
        Assert.Equal("FolderName", Assert.Throws(Of ArgumentNullException)(Function() New FolderTableAdapter().Insert(Nothing)).ParamName)
        Assert.Equal("Original_URL", Assert.Throws(Of ArgumentNullException)(Function() New ChannelTableAdapter().Delete(1, "Title", Nothing, day, 1)).ParamName)
        Assert.Equal("Original_Title", Assert.Throws(Of ArgumentNullException)(Function() New NewsItemTableAdapter().Update("Title", Nothing, Nothing, day, 1, 1, Nothing, Nothing, day, 1, 1)).ParamName)
        Assert.Equal("name", Assert.Throws(Of ArgumentNullException)(Function() New sysdiagramsTableAdapter().Insert(Nothing, 1, Nothing, Nothing)).ParamName)
    End Sub
    
    <Fact>
    Public Sub FillAppendsOrReplacesAsClearBeforeFillSays()
        Dim folders As New FolderTableAdapter
        folders.Insert("Filled")
        Dim table As New rssDataSet.FolderDataTable
        table.Rows.Add(Nothing, "Only in memory")
        ' The count is taken now because other tests' folders share the database; for example,
        ' with 5 rows read, the appending Fill leaves 6 rows in the table.
        Dim count As Integer = folders.GetData().Rows.Count
        
        folders.ClearBeforeFill = false
        ' Fill returns the number of rows it read, not the table's total.
        Assert.Equal(count, folders.Fill(table))
        Assert.Equal(count + 1, table.Rows.Count)
        Assert.Single(StandIn.Rows(table, "FolderName", "Only in memory"))
        
        folders.ClearBeforeFill = true
        ' With ClearBeforeFill set to true, the table is emptied first, so the in-memory row is
        ' gone.
        Assert.Equal(count, folders.Fill(table))
        Assert.Equal(count, table.Rows.Count)
        Assert.Empty(StandIn.Rows(table, "FolderName", "Only in memory"))
    End Sub
    
    <Fact>
    Public Sub ARowJustReadCanBeDeletedByItsOriginalValues()
        Dim channels As New ChannelTableAdapter
        ' The time includes milliseconds, so the value read back must equal the stored one for the
        ' delete below to match.
        channels.Insert("Read and deleted", "http://deleted.example", New Date(2026, 6, 1, 12, 34, 56, 789), 1)
        Dim row As DataRow = Assert.Single(StandIn.Rows(channels.GetData(), "Title", "Read and deleted"))
        
        ' Every value just read is passed as an original, the way a caller would delete a row it
        ' has just read.
        Assert.Equal(1, channels.Delete(row("ChannelID"), row("Title"), row("URL"), row("LastUpdated"), row("FolderID")))
        Assert.Empty(StandIn.Rows(channels.GetData(), "ChannelID", row("ChannelID")))
    End Sub
    
    <Fact>
    Public Sub RowsAddedToADataTableGetTheirDatabaseIDsAndNoIDIsGivenTwice()
        Dim folders As New FolderTableAdapter
        Dim table As rssDataSet.FolderDataTable = folders.GetData()
        Dim first As DataRow = table.Rows.Add(Nothing, "Added first")
        Dim second As DataRow = table.Rows.Add(Nothing, "Added second")
        ' AddIdentity's seed and step of -1 give the two rows -1 and -2 before the save.
        Assert.True(first("FolderID") < 0 AndAlso second("FolderID") < 0)
        
        ' The save writes both rows and puts the database's IDs in place of their negative IDs,
        ' which the lookups below rely on.
        Assert.Equal(2, folders.Update(table))
        
        Dim read As DataTable = folders.GetData()
        Assert.Equal(Of Object)("Added first", Assert.Single(StandIn.Rows(read, "FolderID", first("FolderID")))("FolderName"))
        Assert.Equal(Of Object)("Added second", Assert.Single(StandIn.Rows(read, "FolderID", second("FolderID")))("FolderName"))
        
        Assert.Equal(1, folders.Delete(second("FolderID"), "Added second"))
        folders.Insert("Added after the delete")
        ' The next ID is above the deleted one, so a removed ID is not given out again.
        Assert.True(Assert.Single(StandIn.Rows(folders.GetData(), "FolderName", "Added after the delete"))("FolderID") > second("FolderID"))
    End Sub
End Class
