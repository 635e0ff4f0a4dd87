'''<summary>
'''Starts the SQL Server stand-in from stubs/ once for the test assembly, on a fresh database file and on
'''the port that the library's settings name (1433), and stops it at the end.
'''</summary>
Public NotInheritable Class StandIn
    Implements IDisposable
    
    Private ReadOnly databaseFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
    
    Private ReadOnly server As New SqlServer.TdsServer(databaseFile)
    
    Public Sub New()
        server.Start()
    End Sub
    
    Public Sub Dispose() Implements IDisposable.Dispose
        server.Dispose()
        File.Delete(databaseFile)
    End Sub
    
    '''<summary>The rows of the table whose column holds the value.</summary>
    Public Shared Function Rows(ByVal table As DataTable, ByVal column As String, ByVal value As Object) As DataRow()
        Return table.Rows.Cast(Of DataRow)().Where(Function(row) row(column).Equals(value)).ToArray()
    End Function
End Class

<CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandIn)
End Class
