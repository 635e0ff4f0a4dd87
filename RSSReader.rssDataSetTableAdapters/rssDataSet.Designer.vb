
'''<summary>
'''Represents the connection and commands used to retrieve and save data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.DataObjectAttribute(true),  _
 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesig"& _ 
    "ner, Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
Public Class ChannelTableAdapter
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
        Set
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
        Set
            Me.m_clearBeforeFill = value
        End Set
    End Property
    
    Private Sub InitAdapter()
        Me.m_adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
        Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
        tableMapping.SourceTable = "Table"
        tableMapping.DataSetTable = "Channel"
        tableMapping.ColumnMappings.Add("ChannelID", "ChannelID")
        tableMapping.ColumnMappings.Add("Title", "Title")
        tableMapping.ColumnMappings.Add("URL", "URL")
        tableMapping.ColumnMappings.Add("LastUpdated", "LastUpdated")
        tableMapping.ColumnMappings.Add("FolderID", "FolderID")
        Me.m_adapter.TableMappings.Add(tableMapping)
        Me.m_adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_adapter.DeleteCommand.Connection = Me.Connection
        Me.m_adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[Channel] WHERE (([ChannelID] = @Original_ChannelID) AND ([Titl"& _ 
            "e] = @Original_Title) AND ([URL] = @Original_URL) AND ([LastUpdated] = @Original"& _ 
            "_LastUpdated) AND ([FolderID] = @Original_FolderID))"
        Me.m_adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ChannelID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_URL", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "URL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LastUpdated", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastUpdated", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FolderID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_adapter.InsertCommand.Connection = Me.Connection
        Me.m_adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[Channel] ([Title], [URL], [LastUpdated], [FolderID]) VALUES (@"& _ 
            "Title, @URL, @LastUpdated, @FolderID);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.m_adapter.InsertCommand.CommandText = (Me.m_adapter.InsertCommand.CommandText & "SELECT ChannelID, Title, URL, LastUpdated, FolderID FROM Channel WHERE (Channel"& _ 
            "ID = @@IDENTITY)")
        Me.m_adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@URL", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "URL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastUpdated", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastUpdated", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FolderID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_adapter.UpdateCommand.Connection = Me.Connection
        Me.m_adapter.UpdateCommand.CommandText = "UPDATE [dbo].[Channel] SET [Title] = @Title, [URL] = @URL, [LastUpdated] = @LastUp"& _ 
            "dated, [FolderID] = @FolderID WHERE (([ChannelID] = @Original_ChannelID) AND ([T"& _ 
            "itle] = @Original_Title) AND ([URL] = @Original_URL) AND ([LastUpdated] = @Origi"& _ 
            "nal_LastUpdated) AND ([FolderID] = @Original_FolderID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.m_adapter.UpdateCommand.CommandText = (Me.m_adapter.UpdateCommand.CommandText & "SELECT ChannelID, Title, URL, LastUpdated, FolderID FROM Channel WHERE (Channel"& _ 
            "ID = @ChannelID)")
        Me.m_adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@URL", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "URL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastUpdated", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastUpdated", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FolderID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ChannelID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_URL", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "URL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LastUpdated", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastUpdated", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FolderID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ChannelID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
    End Sub
    
    Private Sub InitConnection()
        Me.m_connection = New Global.System.Data.SqlClient.SqlConnection()
        Me.m_connection.ConnectionString = Global.RSSReader.rssDataSetTableAdapters.My.MySettings.Default.rssConnectionString
    End Sub
    
    Private Sub InitCommandCollection()
        Me.m_commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
        Me.m_commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_commandCollection(0).Connection = Me.Connection
        Me.m_commandCollection(0).CommandText = "SELECT ChannelID, Title, URL, LastUpdated, FolderID FROM dbo.Channel"
        Me.m_commandCollection(0).CommandType = Global.System.Data.CommandType.Text
    End Sub
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
    Public Overloads Overridable Function Fill(ByVal dataTable As rssDataSet.ChannelDataTable) As Integer
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        If (Me.m_clearBeforeFill = true) Then
            dataTable.Clear
        End If
        Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
    Public Overloads Overridable Function GetData() As rssDataSet.ChannelDataTable
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        Dim dataTable As rssDataSet.ChannelDataTable = New rssDataSet.ChannelDataTable()
        Me.Adapter.Fill(dataTable)
        Return dataTable
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataTable As rssDataSet.ChannelDataTable) As Integer
        Return Me.Adapter.Update(dataTable)
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataSet As rssDataSet) As Integer
        Return Me.Adapter.Update(dataSet, "Channel")
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(dataRows)
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
    Public Overloads Overridable Function Delete(ByVal Original_ChannelID As Integer, ByVal Original_Title As String, ByVal Original_URL As String, ByVal Original_LastUpdated As Date, ByVal Original_FolderID As Integer) As Integer
        Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_ChannelID,Integer)
        If (Original_Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_Title")
        Else
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_Title,String)
        End If
        If (Original_URL Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_URL")
        Else
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_URL,String)
        End If
        Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_LastUpdated,Date)
        Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_FolderID,Integer)
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
        Me.Adapter.DeleteCommand.Connection.Open
        Dim returnValue As Integer
        Try 
            returnValue = Me.Adapter.DeleteCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.DeleteCommand.Connection.Close
            End If
        End Try
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
    Public Overloads Overridable Function Insert(ByVal Title As String, ByVal URL As String, ByVal LastUpdated As Date, ByVal FolderID As Integer) As Integer
        If (Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Title")
        Else
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(Title,String)
        End If
        If (URL Is Nothing) Then
            Throw New Global.System.ArgumentNullException("URL")
        Else
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(URL,String)
        End If
        Me.Adapter.InsertCommand.Parameters(2).Value = CType(LastUpdated,Date)
        Me.Adapter.InsertCommand.Parameters(3).Value = CType(FolderID,Integer)
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
        Me.Adapter.InsertCommand.Connection.Open
        Dim returnValue As Integer
        Try 
            returnValue = Me.Adapter.InsertCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.InsertCommand.Connection.Close
            End If
        End Try
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
    Public Overloads Overridable Function Update(ByVal Title As String, ByVal URL As String, ByVal LastUpdated As Date, ByVal FolderID As Integer, ByVal Original_ChannelID As Integer, ByVal Original_Title As String, ByVal Original_URL As String, ByVal Original_LastUpdated As Date, ByVal Original_FolderID As Integer, ByVal ChannelID As Integer) As Integer
        If (Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Title")
        Else
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(Title,String)
        End If
        If (URL Is Nothing) Then
            Throw New Global.System.ArgumentNullException("URL")
        Else
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(URL,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LastUpdated,Date)
        Me.Adapter.UpdateCommand.Parameters(3).Value = CType(FolderID,Integer)
        Me.Adapter.UpdateCommand.Parameters(4).Value = CType(Original_ChannelID,Integer)
        If (Original_Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_Title")
        Else
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(Original_Title,String)
        End If
        If (Original_URL Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_URL")
        Else
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Original_URL,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Original_LastUpdated,Date)
        Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_FolderID,Integer)
        Me.Adapter.UpdateCommand.Parameters(9).Value = CType(ChannelID,Integer)
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
        Me.Adapter.UpdateCommand.Connection.Open
        Dim returnValue As Integer
        Try 
            returnValue = Me.Adapter.UpdateCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.UpdateCommand.Connection.Close
            End If
        End Try
        Return returnValue
    End Function
End Class

'''<summary>
'''Represents the connection and commands used to retrieve and save data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.DataObjectAttribute(true),  _
 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesig"& _ 
    "ner, Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
Public Class FolderTableAdapter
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
        Set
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
        Set
            Me.m_clearBeforeFill = value
        End Set
    End Property
    
    Private Sub InitAdapter()
        Me.m_adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
        Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
        tableMapping.SourceTable = "Table"
        tableMapping.DataSetTable = "Folder"
        tableMapping.ColumnMappings.Add("FolderID", "FolderID")
        tableMapping.ColumnMappings.Add("FolderName", "FolderName")
        Me.m_adapter.TableMappings.Add(tableMapping)
        Me.m_adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_adapter.DeleteCommand.Connection = Me.Connection
        Me.m_adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[Folder] WHERE (([FolderID] = @Original_FolderID) AND ([FolderN"& _ 
            "ame] = @Original_FolderName))"
        Me.m_adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FolderID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FolderName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_adapter.InsertCommand.Connection = Me.Connection
        Me.m_adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[Folder] ([FolderName]) VALUES (@FolderName);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.m_adapter.InsertCommand.CommandText = (Me.m_adapter.InsertCommand.CommandText & "SELECT FolderID, FolderName FROM Folder WHERE (FolderID = @@IDENTITY)")
        Me.m_adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FolderName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_adapter.UpdateCommand.Connection = Me.Connection
        Me.m_adapter.UpdateCommand.CommandText = "UPDATE [dbo].[Folder] SET [FolderName] = @FolderName WHERE (([FolderID] = @Origina"& _ 
            "l_FolderID) AND ([FolderName] = @Original_FolderName));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.m_adapter.UpdateCommand.CommandText = (Me.m_adapter.UpdateCommand.CommandText & "SELECT FolderID, FolderName FROM Folder WHERE (FolderID = @FolderID)")
        Me.m_adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FolderName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FolderID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FolderName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FolderID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "FolderID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
    End Sub
    
    Private Sub InitConnection()
        Me.m_connection = New Global.System.Data.SqlClient.SqlConnection()
        Me.m_connection.ConnectionString = Global.RSSReader.rssDataSetTableAdapters.My.MySettings.Default.rssConnectionString
    End Sub
    
    Private Sub InitCommandCollection()
        Me.m_commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
        Me.m_commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
        Me.m_commandCollection(0).Connection = Me.Connection
        Me.m_commandCollection(0).CommandText = "SELECT FolderID, FolderName FROM dbo.Folder"
        Me.m_commandCollection(0).CommandType = Global.System.Data.CommandType.Text
    End Sub
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
    Public Overloads Overridable Function Fill(ByVal dataTable As rssDataSet.FolderDataTable) As Integer
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        If (Me.m_clearBeforeFill = true) Then
            dataTable.Clear
        End If
        Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
    Public Overloads Overridable Function GetData() As rssDataSet.FolderDataTable
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        Dim dataTable As rssDataSet.FolderDataTable = New rssDataSet.FolderDataTable()
        Me.Adapter.Fill(dataTable)
        Return dataTable
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataTable As rssDataSet.FolderDataTable) As Integer
        Return Me.Adapter.Update(dataTable)
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataSet As rssDataSet) As Integer
        Return Me.Adapter.Update(dataSet, "Folder")
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(dataRows)
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
    Public Overloads Overridable Function Delete(ByVal Original_FolderID As Integer, ByVal Original_FolderName As String) As Integer
        Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_FolderID,Integer)
        If (Original_FolderName Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_FolderName")
        Else
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_FolderName,String)
        End If
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
        Me.Adapter.DeleteCommand.Connection.Open
        Dim returnValue As Integer
        Try 
            returnValue = Me.Adapter.DeleteCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.DeleteCommand.Connection.Close
            End If
        End Try
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
    Public Overloads Overridable Function Insert(ByVal FolderName As String) As Integer
        If (FolderName Is Nothing) Then
            Throw New Global.System.ArgumentNullException("FolderName")
        Else
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(FolderName,String)
        End If
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
        Me.Adapter.InsertCommand.Connection.Open
        Dim returnValue As Integer
        Try 
            returnValue = Me.Adapter.InsertCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.InsertCommand.Connection.Close
            End If
        End Try
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
    Public Overloads Overridable Function Update(ByVal FolderName As String, ByVal Original_FolderID As Integer, ByVal Original_FolderName As String, ByVal FolderID As Integer) As Integer
        If (FolderName Is Nothing) Then
            Throw New Global.System.ArgumentNullException("FolderName")
        Else
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(FolderName,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(1).Value = CType(Original_FolderID,Integer)
        If (Original_FolderName Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_FolderName")
        Else
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(Original_FolderName,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(3).Value = CType(FolderID,Integer)
        Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
        Me.Adapter.UpdateCommand.Connection.Open
        Dim returnValue As Integer
        Try 
            returnValue = Me.Adapter.UpdateCommand.ExecuteNonQuery
        Finally
            If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                Me.Adapter.UpdateCommand.Connection.Close
            End If
        End Try
        Return returnValue
    End Function
End Class
