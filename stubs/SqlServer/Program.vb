' Stands in for Microsoft SQL Server: listens for TDS on 127.0.0.1:PORT and keeps one SQLite file per
' database (Initial Catalog) in DATADIR.  Usage: SqlServer PORT DATADIR
Imports System.Threading

''' <summary>
''' Accepts TCP clients on the loopback address only, unlike SQL Server, and runs each one as a
''' Session on its own background thread. Each database is a SQLite file named after it in DataDir
''' and is found by name ignoring case. master is created at start and listed first. Creating or
''' dropping a database holds one shared lock.
''' </summary>
Public Module Server
    Public ReadOnly ServerName As String = Environment.MachineName
    Public Const ProductVersion As String = "12.0.2000.8"
    Public DataDir As String
    Public ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") = "1"
    Private ReadOnly s_Lock As New Object

    Public Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer PORT DATADIR")
            Return 2
        End If
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        SQLitePCL.Batteries_V2.Init()
        DataDir = Path.GetFullPath(args(1))
        Directory.CreateDirectory(DataDir)
        If DbPath("master") Is Nothing Then CreateDatabase("master")
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & args(0) & " (data in " & DataDir & ")")
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim t As New Thread(AddressOf New Session(client).Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    Private Function CheckName(name As String) As String
        If name = "" OrElse name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse name.Contains("..") Then
            Throw New TdsException(15151, "Cannot use the database name '" & name & "'.")
        End If
        Return name
    End Function

    ''' <summary>The file of a database, found by name regardless of case; Nothing when there is none.</summary>
    Public Function DbPath(name As String) As String
        CheckName(name)
        Return Directory.GetFiles(DataDir, "*.db").FirstOrDefault(Function(f) Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function ListDatabases() As List(Of String)
        Dim names = Directory.GetFiles(DataDir, "*.db").Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToList()
        names.Remove("master") : names.Insert(0, "master")
        Return names
    End Function

    Public Sub CreateDatabase(name As String)
        SyncLock s_Lock
            If DbPath(name) IsNot Nothing Then Throw New TdsException(1801, "Database '" & name & "' already exists. Choose a different database name.")
            Using c As New SqliteConnection("Data Source=" & Path.Combine(DataDir, CheckName(name) & ".db") & ";Pooling=False")
                c.Open()
                Using cmd = c.CreateCommand()
                    cmd.CommandText = "PRAGMA journal_mode = WAL"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End SyncLock
    End Sub

    Public Sub DropDatabase(name As String)
        SyncLock s_Lock
            Dim p = DbPath(name)
            If p Is Nothing OrElse name.Equals("master", StringComparison.OrdinalIgnoreCase) Then Throw New TdsException(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.")
            For Each f In {p, p & "-wal", p & "-shm"}
                If File.Exists(f) Then File.Delete(f)
            Next
        End SyncLock
    End Sub
End Module
