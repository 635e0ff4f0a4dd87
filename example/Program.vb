' Uses the Visual Basic library against a running database (the SQL Server stand-in in stubs/):
' adds a folder, a channel in it and two news items, then prints what GetData reads back.

Module Program
    Sub Main()
        Dim folders As New FolderTableAdapter
        Dim channels As New ChannelTableAdapter
        Dim newsItems As New NewsItemTableAdapter

        folders.Insert("News")
        Dim folderID As Integer = folders.GetData().Rows.Cast(Of DataRow)().Max(Function(row) CInt(row("FolderID")))
        channels.Insert("Example feed", "http://example.com/rss", Date.Now, folderID)
        Dim channelID As Integer = channels.GetData().Rows.Cast(Of DataRow)().Max(Function(row) CInt(row("ChannelID")))
        newsItems.Insert("First item", "The first item's text", "http://example.com/1", Date.Now, channelID)
        newsItems.Insert("Second item", Nothing, Nothing, Date.Now, channelID)

        Print("Folders", folders.GetData())
        Print("Channels", channels.GetData())
        Print("News items", newsItems.GetData())
    End Sub

    Sub Print(title As String, table As DataTable)
        Console.WriteLine(title & ":")
        For Each row As DataRow In table.Rows
            Console.WriteLine("  " & String.Join(" | ", row.ItemArray.Select(Function(value) If(IsDBNull(value), "(none)", value.ToString()))))
        Next
    End Sub
End Module
