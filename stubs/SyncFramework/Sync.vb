' Stand-in for Microsoft Sync Framework (Microsoft.Synchronization, .Data, .Data.SqlServer) and
' the head-office sync service proxy (WcfServiceServer.SqlSyncProviderProxy). There is no change
' tracking: a scope is the list of tables that zConfiguration.SyncScopeTableNames gives for the
' scope name in a database, and a synchronization copies, table by table, the rows that one side
' lacks by primary key to the other side through SqlClient. The proxy reaches the head-office
' database directly through the connection string it is given.

Namespace Microsoft.Synchronization

    Public Enum SyncDirectionOrder
        Upload
        Download
        UploadAndDownload
        DownloadAndUpload
    End Enum

    Public MustInherit Class SyncProvider
    End Class

    Public Class SyncOperationStatistics
        Public Property SyncStartTime As DateTime
        Public Property SyncEndTime As DateTime
        Public Property UploadChangesTotal As Integer
        Public Property DownloadChangesTotal As Integer
    End Class

    Public Class SyncOrchestrator
        Public Property LocalProvider As SyncProvider
        Public Property RemoteProvider As SyncProvider
        Public Property Direction As SyncDirectionOrder = SyncDirectionOrder.Upload

        ''' <summary>
        ''' Syncs the tables that are in the scope on both sides. Each table is one batch each way:
        ''' the sending side spools it, the receiving side applies it in one transaction.
        ''' </summary>
        Public Function Synchronize() As SyncOperationStatistics
            ' The stub reaches each side through a new connection opened from the provider's
            ' connection string, while Sync Framework's SqlSyncProvider works through the
            ' SqlConnection it was given.
            Dim local = DirectCast(LocalProvider, Data.RelationalSyncProvider)
            Dim remote = DirectCast(RemoteProvider, Data.RelationalSyncProvider)
            Dim stats As New SyncOperationStatistics With {.SyncStartTime = DateTime.Now}
            Using cnLocal As New SqlConnection(local.ConnectionString), cnRemote As New SqlConnection(remote.ConnectionString)
                cnLocal.Open()
                cnRemote.Open()
                Dim lstTables = local.ScopeTables(cnLocal)
                Dim lstRemoteTables = remote.ScopeTables(cnRemote)
                lstTables.RemoveAll(Function(t) Not lstRemoteTables.Contains(t, StringComparer.OrdinalIgnoreCase))
                Dim lstLocalRows = lstTables.ConvertAll(Function(t) Data.RelationalSyncProvider.ReadTable(cnLocal, t))
                Dim lstRemoteRows = lstTables.ConvertAll(Function(t) Data.RelationalSyncProvider.ReadTable(cnRemote, t))
                Dim blnUploadFirst = Direction <> SyncDirectionOrder.DownloadAndUpload
                For Each blnUpload In {blnUploadFirst, Not blnUploadFirst}
                    If blnUpload AndAlso Direction = SyncDirectionOrder.Download Then Continue For
                    If Not blnUpload AndAlso Direction = SyncDirectionOrder.Upload Then Continue For
                    Dim source = If(blnUpload, local, remote), destination = If(blnUpload, remote, local)
                    For i = 0 To lstTables.Count - 1
                        ' Batch events are raised here once per table and direction, spooled on
                        ' the sending side just before the receiving side applies it, whereas Sync
                        ' Framework raises them only when batching is turned on through a memory
                        ' data cache size, with batches cut by size.
                        source.OnBatchSpooled(i + 1, lstTables.Count)
                        Dim intCount = destination.ApplyMissingRows(If(blnUpload, cnRemote, cnLocal), If(blnUpload, lstLocalRows(i), lstRemoteRows(i)), If(blnUpload, lstRemoteRows(i), lstLocalRows(i)))
                        destination.OnBatchApplied(i + 1, lstTables.Count)
                        If blnUpload Then stats.UploadChangesTotal += intCount Else stats.DownloadChangesTotal += intCount
                    Next
                Next
            End Using
            stats.SyncEndTime = DateTime.Now
            Return stats
        End Function
    End Class

End Namespace

Namespace Microsoft.Synchronization.Data

    Public Class DbBatchAppliedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal intCurrent As Integer, ByVal intTotal As Integer)
            CurrentBatchNumber = intCurrent
            TotalBatchesToApply = intTotal
        End Sub
        Public ReadOnly Property CurrentBatchNumber As Integer
        Public ReadOnly Property TotalBatchesToApply As Integer
    End Class

    Public Class DbBatchSpooledEventArgs
        Inherits EventArgs
        Public Sub New(ByVal intCurrent As Integer, ByVal intTotal As Integer)
            CurrentBatchNumber = intCurrent
            TotalBatchesSpooled = intTotal
        End Sub
        Public ReadOnly Property CurrentBatchNumber As Integer
        Public ReadOnly Property TotalBatchesSpooled As Integer
    End Class

    Public MustInherit Class RelationalSyncProvider
        Inherits SyncProvider

        Public Event BatchApplied As EventHandler(Of DbBatchAppliedEventArgs)
        Public Event BatchSpooled As EventHandler(Of DbBatchSpooledEventArgs)

        Protected Sub New(ByVal scopeName As String)
            Me.ScopeName = scopeName
        End Sub

        Friend ReadOnly Property ScopeName As String
        Friend MustOverride ReadOnly Property ConnectionString As String

        Friend Sub OnBatchApplied(ByVal intCurrent As Integer, ByVal intTotal As Integer)
            RaiseEvent BatchApplied(Me, New DbBatchAppliedEventArgs(intCurrent, intTotal))
        End Sub

        Friend Sub OnBatchSpooled(ByVal intCurrent As Integer, ByVal intTotal As Integer)
            RaiseEvent BatchSpooled(Me, New DbBatchSpooledEventArgs(intCurrent, intTotal))
        End Sub

        Private Shared Function Quote(ByVal strName As String) As String
            Return "[" & strName.Replace("]", "]]") & "]"
        End Function

        ''' <summary>The table names listed for the scope, in the order given; an error if none.</summary>
        Friend Function ScopeTables(ByVal cn As SqlConnection) As List(Of String)
            Dim lstTables As New List(Of String)
            Using cmd As New SqlCommand("SELECT [SyncScopeTableNames] FROM [zConfiguration] WHERE [SyncScopeName] = @SyncScopeName", cn)
                cmd.Parameters.AddWithValue("@SyncScopeName", ScopeName)
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        For Each strName In Convert.ToString(rdr(0)).Split(","c)
                            If strName.Trim() <> "" AndAlso Not lstTables.Contains(strName.Trim(), StringComparer.OrdinalIgnoreCase) Then lstTables.Add(strName.Trim())
                        Next
                    End While
                End Using
            End Using
            If lstTables.Count = 0 Then Throw New InvalidOperationException("The scope '" & ScopeName & "' has no tables in database '" & cn.Database & "'.")
            Return lstTables
        End Function

        Friend Shared Function ReadTable(ByVal cn As SqlConnection, ByVal strTable As String) As DataTable
            Dim dt As New DataTable(strTable)
            Using da As New SqlDataAdapter("SELECT * FROM " & Quote(strTable), cn)
                da.MissingSchemaAction = MissingSchemaAction.AddWithKey
                da.Fill(dt)
            End Using
            If dt.PrimaryKey.Length = 0 Then Throw New InvalidOperationException("Table '" & strTable & "' has no primary key to sync by.")
            Return dt
        End Function

        ''' <summary>Inserts the source rows whose key the destination lacks; returns their count.</summary>
        Friend Function ApplyMissingRows(ByVal cn As SqlConnection, ByVal dtSource As DataTable, ByVal dtDestination As DataTable) As Integer
            Dim lstColumns As New List(Of DataColumn)
            For Each dc As DataColumn In dtSource.Columns
                If dtDestination.Columns.Contains(dc.ColumnName) Then lstColumns.Add(dc)
            Next
            Dim strSQL = "INSERT INTO " & Quote(dtDestination.TableName) & " (" & String.Join(", ", lstColumns.ConvertAll(Function(dc) Quote(dc.ColumnName))) &
                         ") VALUES (" & String.Join(", ", lstColumns.ConvertAll(Function(dc) "@p" & lstColumns.IndexOf(dc))) & ")"
            Dim intCount As Integer = 0
            Using tr = cn.BeginTransaction()
                For Each dr As DataRow In dtSource.Rows
                    Dim aoKey = Array.ConvertAll(dtSource.PrimaryKey, Function(dc) dr(dc))
                    If dtDestination.Rows.Find(aoKey) IsNot Nothing Then Continue For
                    Using cmd As New SqlCommand(strSQL, cn, tr)
                        For i = 0 To lstColumns.Count - 1
                            cmd.Parameters.AddWithValue("@p" & i, dr(lstColumns(i)))
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                    intCount += 1
                Next
                tr.Commit()
            End Using
            Return intCount
        End Function
    End Class

End Namespace

Namespace Microsoft.Synchronization.Data.SqlServer

    Public Class SqlSyncProvider
        Inherits RelationalSyncProvider

        Public Sub New(ByVal scopeName As String, ByVal connection As SqlConnection)
            MyBase.New(scopeName)
            Me.Connection = connection
        End Sub

        Public ReadOnly Property Connection As SqlConnection

        Friend Overrides ReadOnly Property ConnectionString As String
            Get
                Return Connection.ConnectionString
            End Get
        End Property
    End Class

End Namespace

Namespace WcfServiceServer

    ''' <summary>
    ''' Stands for the head-office sync service: it reaches the head-office database through the
    ''' connection string (the service address and login are not used), and building it fails
    ''' when that database cannot be reached, as a proxy fails when its service is down.
    ''' </summary>
    Public Class SqlSyncProviderProxy
        Inherits Microsoft.Synchronization.Data.RelationalSyncProvider

        Private ReadOnly m_strConnectionString As String

        Public Sub New(ByVal scopeName As String, ByVal hqConnectionString As String, ByVal serviceUri As String, ByVal userName As String, ByVal password As String)
            MyBase.New(scopeName)
            m_strConnectionString = hqConnectionString
            Using cn As New SqlConnection(hqConnectionString)
                cn.Open()
            End Using
        End Sub

        Friend Overrides ReadOnly Property ConnectionString As String
            Get
                Return m_strConnectionString
            End Get
        End Property
    End Class

End Namespace
