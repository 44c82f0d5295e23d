Imports System.Data.SqlClient
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer

''' <summary>
''' Synchronizes the scope g_strSyncScopeName between the local database and the Headquarters
''' database through the web service proxy. The scope's tables are the ones listed in
''' zConfiguration.SyncScopeTableNames for the scope name, on each side.
''' </summary>
Public Class clsSyncHelper

    Private m_strServerConnectionString As String

    Public Event BatchAppliedEvent(ByVal sender As Object, ByVal e As DbBatchAppliedEventArgs)
    Public Event BatchSpooledEvent(ByVal sender As Object, ByVal e As DbBatchSpooledEventArgs)

    Public Sub New(ByVal strServerConnectionString As String)
        m_strServerConnectionString = strServerConnectionString
    End Sub

#Region "Sync"
    ''' <summary>
    ''' Uploads the local changes, then downloads the server changes. The batch events of the
    ''' local provider are passed on: spooled while sending, applied while receiving.
    ''' </summary>
    Public Function SyncData() As SyncOperationStatistics
        Try
            Dim objLocalProvider As New SqlSyncProvider(g_strSyncScopeName, New SqlConnection(g_strConnectionString))
            Dim objRemoteProvider As New WcfServiceServer.SqlSyncProviderProxy(g_strSyncScopeName, m_strServerConnectionString, g_strWebServiceURI, g_strWebServiceUser, g_strWebServicePass)

            AddHandler objLocalProvider.BatchApplied, AddressOf LocalProvider_BatchApplied
            AddHandler objLocalProvider.BatchSpooled, AddressOf LocalProvider_BatchSpooled

            Dim objOrchestrator As New SyncOrchestrator()
            objOrchestrator.LocalProvider = objLocalProvider
            objOrchestrator.RemoteProvider = objRemoteProvider
            objOrchestrator.Direction = SyncDirectionOrder.UploadAndDownload

            Return objOrchestrator.Synchronize()
        Catch ex As Exception
            Throw New ApplicationException("clsSyncHelper.SyncData: " & ex.Message, ex)
        End Try
    End Function

    Private Sub LocalProvider_BatchApplied(ByVal sender As Object, ByVal e As DbBatchAppliedEventArgs)
        RaiseEvent BatchAppliedEvent(sender, e)
    End Sub

    Private Sub LocalProvider_BatchSpooled(ByVal sender As Object, ByVal e As DbBatchSpooledEventArgs)
        RaiseEvent BatchSpooledEvent(sender, e)
    End Sub
#End Region

#Region "Scope"
    ''' <summary>
    ''' Puts the tables of g_strSyncReScopeTableNames back in the server's scope, so they are
    ''' synced whole again.
    ''' </summary>
    Public Sub ReScopeServer()
        Dim lstTables As List(Of String) = GetScopeTables(m_strServerConnectionString)
        AddTables(lstTables, g_strSyncReScopeTableNames)
        SetScopeTables(m_strServerConnectionString, lstTables)
    End Sub

    ''' <summary>
    ''' Puts the tables of g_strSyncReScopeTableNames back in this client's scope, so they are
    ''' synced whole again.
    ''' </summary>
    Public Sub ReScopeClient()
        Dim lstTables As List(Of String) = GetScopeTables(g_strConnectionString)
        AddTables(lstTables, g_strSyncReScopeTableNames)
        SetScopeTables(g_strConnectionString, lstTables)
    End Sub

    ''' <summary>
    ''' Takes the tables of g_strSyncReScopeTableNames out of this client's scope, so they are no
    ''' longer synced.
    ''' </summary>
    Public Sub RemoveSyncingTable()
        Dim lstTables As List(Of String) = GetScopeTables(g_strConnectionString)
        For Each strTable As String In SplitTables(g_strSyncReScopeTableNames)
            lstTables.RemoveAll(Function(s) String.Equals(s, strTable, StringComparison.OrdinalIgnoreCase))
        Next
        SetScopeTables(g_strConnectionString, lstTables)
    End Sub

    ''' <summary>
    ''' A database restored from another provisioned database takes the server's scope tables.
    ''' </summary>
    Public Sub PerformPostRestoreFixup(ByVal strConnectionString As String)
        SetScopeTables(strConnectionString, GetScopeTables(m_strServerConnectionString))
    End Sub

    Private Shared Function SplitTables(ByVal strTableNames As String) As List(Of String)
        Dim lstTables As New List(Of String)
        For Each strTable As String In (strTableNames & "").Split(","c)
            If strTable.Trim().Length > 0 Then lstTables.Add(strTable.Trim())
        Next
        Return lstTables
    End Function

    Private Shared Sub AddTables(ByVal lstTables As List(Of String), ByVal strTableNames As String)
        For Each strTable As String In SplitTables(strTableNames)
            If Not lstTables.Exists(Function(s) String.Equals(s, strTable, StringComparison.OrdinalIgnoreCase)) Then lstTables.Add(strTable)
        Next
    End Sub

    Private Shared Function GetScopeTables(ByVal strConnectionString As String) As List(Of String)
        Try
            Using scConnection As New SqlConnection(strConnectionString)
                scConnection.Open()
                Using cmd As New SqlCommand("SELECT [SyncScopeTableNames] FROM [zConfiguration] WHERE [SyncScopeName] = @SyncScopeName", scConnection)
                    cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = g_strSyncScopeName
                    Return SplitTables(cmd.ExecuteScalar() & "")
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsSyncHelper.GetScopeTables: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
        End Try
    End Function

    Private Shared Sub SetScopeTables(ByVal strConnectionString As String, ByVal lstTables As List(Of String))
        Try
            Using scConnection As New SqlConnection(strConnectionString)
                scConnection.Open()
                Using cmd As New SqlCommand("UPDATE [zConfiguration] SET [SyncScopeTableNames] = @SyncScopeTableNames WHERE [SyncScopeName] = @SyncScopeName", scConnection)
                    cmd.Parameters.Add("@SyncScopeTableNames", SqlDbType.NText).Value = String.Join(", ", lstTables.ToArray())
                    cmd.Parameters.Add("@SyncScopeName", SqlDbType.NVarChar).Value = g_strSyncScopeName
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsSyncHelper.SetScopeTables: Error updating record in table ""zConfiguration"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

End Class
