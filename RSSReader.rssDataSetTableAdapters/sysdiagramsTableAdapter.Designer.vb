
'''<summary>
'''Represents the connection and commands used to retrieve and save data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.DataObjectAttribute(true),  _
 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
    ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
Public Class sysdiagramsTableAdapter
    Inherits Global.System.ComponentModel.Component
    
    Private WithEvents m_adapter As Global.System.Data.SqlClient.SqlDataAdapter
    
    Private m_connection As Global.System.Data.SqlClient.SqlConnection
    
    Private m_commandCollection() As Global.System.Data.SqlClient.SqlCommand
    
    Private m_clearBeforeFill As Boolean
    
    Public Sub New()
        MyBase.New
        Me.m_clearBeforeFill = true
    End Sub
    
    Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
        Get
            If (Me.m_adapter Is Nothing) Then
                Me.InitAdapter
            End If
            Return Me.m_adapter
        End Get
    End Property
    
    Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
        Get
            If (Me.m_connection Is Nothing) Then
                Me.InitConnection
            End If
            Return Me.m_connection
        End Get
        Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
            Me.m_connection = value
            If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                Me.Adapter.InsertCommand.Connection = value
            End If
            If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                Me.Adapter.DeleteCommand.Connection = value
            End If
            If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                Me.Adapter.UpdateCommand.Connection = value
            End If
            Dim i As Integer = 0
            Do While (i < Me.CommandCollection.Length)
                If (Not (Me.CommandCollection(i)) Is Nothing) Then
                    CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                End If
                i = (i + 1)
            Loop
        End Set
    End Property
    
    Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
        Get
            If (Me.m_commandCollection Is Nothing) Then
                Me.InitCommandCollection
            End If
            Return Me.m_commandCollection
        End Get
    End Property
    
    Public Property ClearBeforeFill() As Boolean
        Get
            Return Me.m_clearBeforeFill
        End Get
        Set(ByVal value As Boolean)
            Me.m_clearBeforeFill = value
        End Set
    End Property
    
    Private Sub InitAdapter()
        Me.m_adapter = New Global.System.Data.SqlClient.SqlDataAdapter
        Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
        tableMapping.SourceTable = "Table"
        tableMapping.DataSetTable = "sysdiagrams"
        tableMapping.ColumnMappings.Add("name", "name")
        tableMapping.ColumnMappings.Add("principal_id", "principal_id")
        tableMapping.ColumnMappings.Add("diagram_id", "diagram_id")
        tableMapping.ColumnMappings.Add("version", "version")
        tableMapping.ColumnMappings.Add("definition", "definition")
        Me.m_adapter.TableMappings.Add(tableMapping)
        Me.m_adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.m_adapter.DeleteCommand.Connection = Me.Connection
        Me.m_adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[sysdiagrams] WHERE (([name] = @Original_name) AND ([principal"& _ 
            "_id] = @Original_principal_id) AND ([diagram_id] = @Original_diagram_id) AND (("& _ 
            "@IsNull_version = 1 AND [version] IS NULL) OR ([version] = @Original_version)))"
        Me.m_adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_principal_id", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "principal_id", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_diagram_id", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "diagram_id", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_version", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "version", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_version", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "version", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.m_adapter.InsertCommand.Connection = Me.Connection
        Me.m_adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[sysdiagrams] ([name], [principal_id], [version], [definition])"& _ 
            " VALUES (@name, @principal_id, @version, @definition);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT name, principal_id, diagram_i"& _ 
            "d, version, definition FROM sysdiagrams WHERE (diagram_id = @@IDENTITY)"
        Me.m_adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@principal_id", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "principal_id", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@version", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "version", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@definition", Global.System.Data.SqlDbType.VarBinary, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "definition", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.m_adapter.UpdateCommand.Connection = Me.Connection
        Me.m_adapter.UpdateCommand.CommandText = "UPDATE [dbo].[sysdiagrams] SET [name] = @name, [principal_id] = @principal_id, [v"& _ 
            "ersion] = @version, [definition] = @definition WHERE (([name] = @Original_name) "& _ 
            "AND ([principal_id] = @Original_principal_id) AND ([diagram_id] = @Original_diag"& _ 
            "ram_id) AND ((@IsNull_version = 1 AND [version] IS NULL) OR ([version] = @Origin"& _ 
            "al_version)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT name, principal_id, diagram_id, version, definition FROM "& _ 
            "sysdiagrams WHERE (diagram_id = @diagram_id)"
        Me.m_adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@principal_id", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "principal_id", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@version", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "version", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@definition", Global.System.Data.SqlDbType.VarBinary, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "definition", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_principal_id", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "principal_id", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_diagram_id", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "diagram_id", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_version", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "version", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_version", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "version", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@diagram_id", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "diagram_id", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
    End Sub
    
    Private Sub InitConnection()
        Me.m_connection = New Global.System.Data.SqlClient.SqlConnection
        Me.m_connection.ConnectionString = Global.RSSReader.rssDataSetTableAdapters.My.MySettings.Default.rssConnectionString
    End Sub
    
    Private Sub InitCommandCollection()
        Me.m_commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
        Me.m_commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
        Me.m_commandCollection(0).Connection = Me.Connection
        Me.m_commandCollection(0).CommandText = "SELECT name, principal_id, diagram_id, version, definition FROM dbo.sysdiagrams"
        Me.m_commandCollection(0).CommandType = Global.System.Data.CommandType.Text
    End Sub
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
    Public Overloads Overridable Function Fill(ByVal dataTable As rssDataSet.sysdiagramsDataTable) As Integer
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        If (Me.m_clearBeforeFill = true) Then
            dataTable.Clear
        End If
        Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
    Public Overloads Overridable Function GetData() As rssDataSet.sysdiagramsDataTable
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        Dim dataTable As rssDataSet.sysdiagramsDataTable = New rssDataSet.sysdiagramsDataTable
        Me.Adapter.Fill(dataTable)
        Return dataTable
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataTable As rssDataSet.sysdiagramsDataTable) As Integer
        Return Me.Adapter.Update(dataTable)
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataSet As rssDataSet) As Integer
        Return Me.Adapter.Update(dataSet, "sysdiagrams")
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(dataRows)
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
    Public Overloads Overridable Function Delete(ByVal Original_name As String, ByVal Original_principal_id As Integer, ByVal Original_diagram_id As Integer, ByVal Original_version As Global.System.Nullable(Of Integer)) As Integer
        If (Original_name Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_name")
        Else
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_name,String)
        End If
        Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_principal_id,Integer)
        Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_diagram_id,Integer)
        If (Original_version.HasValue = true) Then
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_version.Value,Integer)
        Else
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
            Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
        End If
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
        Me.Adapter.DeleteCommand.Connection.Open
        Try 
            Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
            Return returnValue
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.DeleteCommand.Connection.Close
            End If
        End Try
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
    Public Overloads Overridable Function Insert(ByVal name As String, ByVal principal_id As Integer, ByVal version As Global.System.Nullable(Of Integer), ByVal definition() As Byte) As Integer
        If (name Is Nothing) Then
            Throw New Global.System.ArgumentNullException("name")
        Else
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(name,String)
        End If
        Me.Adapter.InsertCommand.Parameters(1).Value = CType(principal_id,Integer)
        If (version.HasValue = true) Then
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(version.Value,Integer)
        Else
            Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
        End If
        If (definition Is Nothing) Then
            Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(definition,Byte())
        End If
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
        Me.Adapter.InsertCommand.Connection.Open
        Try 
            Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
            Return returnValue
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.InsertCommand.Connection.Close
            End If
        End Try
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
    Public Overloads Overridable Function Update(ByVal name As String, ByVal principal_id As Integer, ByVal version As Global.System.Nullable(Of Integer), ByVal definition() As Byte, ByVal Original_name As String, ByVal Original_principal_id As Integer, ByVal Original_diagram_id As Integer, ByVal Original_version As Global.System.Nullable(Of Integer), ByVal diagram_id As Integer) As Integer
        If (name Is Nothing) Then
            Throw New Global.System.ArgumentNullException("name")
        Else
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(name,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(1).Value = CType(principal_id,Integer)
        If (version.HasValue = true) Then
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(version.Value,Integer)
        Else
            Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
        End If
        If (definition Is Nothing) Then
            Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(definition,Byte())
        End If
        If (Original_name Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_name")
        Else
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(Original_name,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(5).Value = CType(Original_principal_id,Integer)
        Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Original_diagram_id,Integer)
        If (Original_version.HasValue = true) Then
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_version.Value,Integer)
        Else
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(1,Object)
            Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
        End If
        Me.Adapter.UpdateCommand.Parameters(9).Value = CType(diagram_id,Integer)
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
        Me.Adapter.UpdateCommand.Connection.Open
        Try 
            Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
            Return returnValue
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.UpdateCommand.Connection.Close
            End If
        End Try
    End Function
End Class
