
'''<summary>
'''Represents the connection and commands used to retrieve and save data.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.DataObjectAttribute(true),  _
 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
    ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
Public Class NewsItemTableAdapter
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
        Me.m_adapter = New Global.System.Data.SqlClient.SqlDataAdapter
        Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
        tableMapping.SourceTable = "Table"
        tableMapping.DataSetTable = "NewsItem"
        tableMapping.ColumnMappings.Add("NewsItemID", "NewsItemID")
        tableMapping.ColumnMappings.Add("Title", "Title")
        tableMapping.ColumnMappings.Add("Description", "Description")
        tableMapping.ColumnMappings.Add("Link", "Link")
        tableMapping.ColumnMappings.Add("DateAcquired", "DateAcquired")
        tableMapping.ColumnMappings.Add("ChannelID", "ChannelID")
        Me.m_adapter.TableMappings.Add(tableMapping)
        Me.m_adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.m_adapter.DeleteCommand.Connection = Me.Connection
        Me.m_adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[NewsItem] WHERE (([NewsItemID] = @Original_NewsItemID) AND (["& _ 
            "Title] = @Original_Title) AND ((@IsNull_Link = 1 AND [Link] IS NULL) OR ([Link]"& _ 
            " = @Original_Link)) AND ([DateAcquired] = @Original_DateAcquired) AND ([Channel"& _ 
            "ID] = @Original_ChannelID))"
        Me.m_adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NewsItemID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NewsItemID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Link", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Link", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Link", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Link", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateAcquired", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateAcquired", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ChannelID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.m_adapter.InsertCommand.Connection = Me.Connection
        Me.m_adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[NewsItem] ([Title], [Description], [Link], [DateAcquired], [Ch"& _ 
            "annelID]) VALUES (@Title, @Description, @Link, @DateAcquired, @ChannelID);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT"& _ 
            " NewsItemID, Title, Description, Link, DateAcquired, ChannelID FROM NewsItem WHE"& _ 
            "RE (NewsItemID = @@IDENTITY)"
        Me.m_adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Description", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Link", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Link", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateAcquired", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateAcquired", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ChannelID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.m_adapter.UpdateCommand.Connection = Me.Connection
        Me.m_adapter.UpdateCommand.CommandText = "UPDATE [dbo].[NewsItem] SET [Title] = @Title, [Description] = @Description, [Link]"& _ 
            " = @Link, [DateAcquired] = @DateAcquired, [ChannelID] = @ChannelID WHERE (([New"& _ 
            "sItemID] = @Original_NewsItemID) AND ([Title] = @Original_Title) AND ((@IsNull_L"& _ 
            "ink = 1 AND [Link] IS NULL) OR ([Link] = @Original_Link)) AND ([DateAcquired] = "& _ 
            "@Original_DateAcquired) AND ([ChannelID] = @Original_ChannelID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT NewsItemID, T"& _ 
            "itle, Description, Link, DateAcquired, ChannelID FROM NewsItem WHERE (NewsItemID"& _ 
            " = @NewsItemID)"
        Me.m_adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Description", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Link", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Link", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateAcquired", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateAcquired", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ChannelID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NewsItemID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NewsItemID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Title", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Title", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Link", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Link", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Link", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Link", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateAcquired", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateAcquired", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ChannelID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ChannelID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        Me.m_adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NewsItemID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NewsItemID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
    End Sub
    
    Private Sub InitConnection()
        Me.m_connection = New Global.System.Data.SqlClient.SqlConnection
        Me.m_connection.ConnectionString = My.MySettings.Default.rssConnectionString
    End Sub
    
    Private Sub InitCommandCollection()
        Me.m_commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
        Me.m_commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
        Me.m_commandCollection(0).Connection = Me.Connection
        Me.m_commandCollection(0).CommandText = "SELECT NewsItemID, Title, Description, Link, DateAcquired, ChannelID FROM dbo.New"& _ 
            "sItem"
        Me.m_commandCollection(0).CommandType = Global.System.Data.CommandType.Text
    End Sub
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
    Public Overloads Overridable Function Fill(ByVal dataTable As rssDataSet.NewsItemDataTable) As Integer
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        If (Me.m_clearBeforeFill = true) Then
            dataTable.Clear
        End If
        Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
        Return returnValue
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
    Public Overloads Overridable Function GetData() As rssDataSet.NewsItemDataTable
        Me.Adapter.SelectCommand = Me.CommandCollection(0)
        Dim dataTable As rssDataSet.NewsItemDataTable = New rssDataSet.NewsItemDataTable
        Me.Adapter.Fill(dataTable)
        Return dataTable
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataTable As rssDataSet.NewsItemDataTable) As Integer
        Return Me.Adapter.Update(dataTable)
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataSet As rssDataSet) As Integer
        Return Me.Adapter.Update(dataSet, "NewsItem")
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
    End Function
    
    Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
        Return Me.Adapter.Update(dataRows)
    End Function
    
    <Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
    Public Overloads Overridable Function Delete(ByVal Original_NewsItemID As Integer, ByVal Original_Title As String, ByVal Original_Link As String, ByVal Original_DateAcquired As Date, ByVal Original_ChannelID As Integer) As Integer
        Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_NewsItemID,Integer)
        If (Original_Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_Title")
        Else
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_Title,String)
        End If
        If (Original_Link Is Nothing) Then
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(1,Object)
            Me.Adapter.DeleteCommand.Parameters(3).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_Link,String)
        End If
        Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_DateAcquired,Date)
        Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_ChannelID,Integer)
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
    Public Overloads Overridable Function Insert(ByVal Title As String, ByVal Description As String, ByVal Link As String, ByVal DateAcquired As Date, ByVal ChannelID As Integer) As Integer
        If (Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Title")
        Else
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(Title,String)
        End If
        If (Description Is Nothing) Then
            Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(Description,String)
        End If
        If (Link Is Nothing) Then
            Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(Link,String)
        End If
        Me.Adapter.InsertCommand.Parameters(3).Value = CType(DateAcquired,Date)
        Me.Adapter.InsertCommand.Parameters(4).Value = CType(ChannelID,Integer)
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
    Public Overloads Overridable Function Update(ByVal Title As String, ByVal Description As String, ByVal Link As String, ByVal DateAcquired As Date, ByVal ChannelID As Integer, ByVal Original_NewsItemID As Integer, ByVal Original_Title As String, ByVal Original_Link As String, ByVal Original_DateAcquired As Date, ByVal Original_ChannelID As Integer, ByVal NewsItemID As Integer) As Integer
        If (Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Title")
        Else
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(Title,String)
        End If
        If (Description Is Nothing) Then
            Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(Description,String)
        End If
        If (Link Is Nothing) Then
            Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(Link,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(3).Value = CType(DateAcquired,Date)
        Me.Adapter.UpdateCommand.Parameters(4).Value = CType(ChannelID,Integer)
        Me.Adapter.UpdateCommand.Parameters(5).Value = CType(Original_NewsItemID,Integer)
        If (Original_Title Is Nothing) Then
            Throw New Global.System.ArgumentNullException("Original_Title")
        Else
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Original_Title,String)
        End If
        If (Original_Link Is Nothing) Then
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(1,Object)
            Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
        Else
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_Link,String)
        End If
        Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_DateAcquired,Date)
        Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_ChannelID,Integer)
        Me.Adapter.UpdateCommand.Parameters(11).Value = CType(NewsItemID,Integer)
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
