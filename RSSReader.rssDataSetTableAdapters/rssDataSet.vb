'''<summary>
'''The rss database's tables in memory, filled and saved by the TableAdapters.
'''</summary>
Public Class rssDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' The tables are added under the names that callers use with Tables(...), and each table's own
    ''' constructor builds its columns.
    ''' </summary>
    Public Sub New()
        MyBase.New("rssDataSet")
        Me.Tables.Add(New FolderDataTable)
        Me.Tables.Add(New ChannelDataTable)
        Me.Tables.Add(New NewsItemDataTable)
        Me.Tables.Add(New sysdiagramsDataTable)
    End Sub
    
    '''<summary>
    '''Adds the table's identity column as its primary key, counting down from -1 so that rows added
    '''in memory never clash with the IDs that the database gives.
    '''</summary>
    Private Shared Sub AddIdentity(ByVal table As Global.System.Data.DataTable, ByVal name As String)
        ' For each row added with Nothing in this column, AutoIncrement gives the next value, for
        ' example -1 and then -2.
        Dim column As Global.System.Data.DataColumn = table.Columns.Add(name, GetType(Integer))
        column.AutoIncrement = true
        column.AutoIncrementSeed = -1
        column.AutoIncrementStep = -1
        ' As the primary key the column must be unique, so adding a row whose ID is already in the
        ' table throws.
        table.PrimaryKey = New Global.System.Data.DataColumn() {column}
    End Sub
    
    ''' <summary>
    ''' The order in which the columns are added here is the order in which Rows.Add takes values
    ''' and ItemArray returns them.
    ''' </summary>
    Public Class FolderDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("Folder")
            AddIdentity(Me, "FolderID")
            Me.Columns.Add("FolderName", GetType(String))
        End Sub
    End Class
    
    Public Class ChannelDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("Channel")
            AddIdentity(Me, "ChannelID")
            Me.Columns.Add("Title", GetType(String))
            Me.Columns.Add("URL", GetType(String))
            Me.Columns.Add("LastUpdated", GetType(Date))
            Me.Columns.Add("FolderID", GetType(Integer))
        End Sub
    End Class
    
    Public Class NewsItemDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("NewsItem")
            AddIdentity(Me, "NewsItemID")
            Me.Columns.Add("Title", GetType(String))
            Me.Columns.Add("Description", GetType(String))
            Me.Columns.Add("Link", GetType(String))
            Me.Columns.Add("DateAcquired", GetType(Date))
            Me.Columns.Add("ChannelID", GetType(Integer))
        End Sub
    End Class
    
    ''' <summary>
    ''' diagram_id is the third column, so a Rows.Add call passes name, principal_id, Nothing for
    ''' the ID, version and definition.
    ''' </summary>
    Public Class sysdiagramsDataTable
        Inherits Global.System.Data.DataTable
        
        Public Sub New()
            MyBase.New("sysdiagrams")
            Me.Columns.Add("name", GetType(String))
            Me.Columns.Add("principal_id", GetType(Integer))
            AddIdentity(Me, "diagram_id")
            Me.Columns.Add("version", GetType(Integer))
            ' The definition is held as a whole Byte() array, and a NULL definition reads back as
            ' DBNull.Value.
            Me.Columns.Add("definition", GetType(Byte()))
        End Sub
    End Class
End Class
