' Stands in for Microsoft SQL Server: one client connection (login, SQL batches, sp_executesql,
' transaction manager requests, attention, reset) answered from the SQLite database of its catalog.
Imports System.Threading

''' <summary>
''' Serves one client connection: Run reads each TDS message, writes the whole answer into a fresh
''' TdsWriter and sends it, until the stream ends. On the way out it rolls back any open
''' transaction, closes the SQLite connection and closes the socket. The packet size from the login
''' takes effect only after the login reply has gone. A batch or sp_executesql call is split into
''' statements that run in order and stop at the first error. FMTONLY and NO_BROWSETABLE changes
''' made inside sp_executesql are undone when it returns.
''' </summary>
Public Class Session
    Private ReadOnly m_Tcp As TcpClient
    Private ReadOnly m_Io As TdsPacketStream
    Private m_Db As Db
    Private m_LoginDb As String = "master"
    Private m_FmtOnly, m_Browse As Boolean
    Private m_Tran As Byte()
    Private m_PacketSize As Integer = 4096
    Private Shared s_TranSeq As Long

    Public Sub New(client As TcpClient)
        m_Tcp = client
        m_Io = New TdsPacketStream(client.GetStream())
    End Sub

    Public Sub Run()
        Try
            Do
                Dim msgType, status As Byte
                Dim msg = m_Io.ReadMessage(msgType, status)
                If msg Is Nothing Then Exit Do
                If (status And &H18) <> 0 Then ResetConnection((status And &H10) <> 0)
                Dim w As New TdsWriter
                Select Case msgType
                    Case &H12 : PreLogin(w)
                    Case &H10 : Login(msg, w)
                    Case &H1
                        Dim r As New TdsReader(msg)
                        r.SkipAllHeaders()
                        ExecuteBatch(Encoding.Unicode.GetString(msg, r.Pos, msg.Length - r.Pos), Nothing, w, False)
                    Case &H3 : Rpc(msg, w)
                    Case &HE : TransactionManager(msg, w)
                    Case &H6 : w.Done(&HFD, &H20, 0, 0)
                    Case Else : w.Message(True, 4002, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect.") : w.Done(&HFD, 2, 0, 0)
                End Select
                m_Io.WriteMessage(w.Buf.ToArray())
                If msgType = &H10 Then m_Io.PacketSize = m_PacketSize
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.ToString())
        Finally
            If m_Tran IsNot Nothing Then
                Try
                    m_Db.Exec("ROLLBACK")
                Catch
                End Try
            End If
            m_Db?.Dispose()
            m_Tcp.Close()
        End Try
    End Sub

    ' ---------------- login ----------------

    Private Sub PreLogin(w As TdsWriter)
        ' VERSION, ENCRYPTION (not supported), INSTOPT, MARS (off)
        Dim opts = {(0, {CByte(12), CByte(0), CByte(7), CByte(&HD0), CByte(0), CByte(0)}), (1, {CByte(2)}), (2, {CByte(0)}), (4, {CByte(0)})}
        Dim off = opts.Length * 5 + 1
        For Each o In opts
            w.B(o.Item1) : w.B(off >> 8) : w.B(off) : w.B(0) : w.B(o.Item2.Length)
            off += o.Item2.Length
        Next
        w.B(&HFF)
        For Each o In opts
            w.Bytes(o.Item2)
        Next
    End Sub

    Private Sub Login(msg As Byte(), w As TdsWriter)
        Dim field = Function(offset As Integer) Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, offset), BitConverter.ToUInt16(msg, offset + 2) * 2)
        m_PacketSize = BitConverter.ToInt32(msg, 8)
        If m_PacketSize < 512 OrElse m_PacketSize > 32767 Then m_PacketSize = 4096
        Dim user = field(40)
        Dim dbName = field(68)
        If dbName = "" Then dbName = "master"
        ' The one login is sa / sa. The password comes with the halves of each byte swapped, then XOR A5.
        Dim password = Encoding.Unicode.GetString(msg.Skip(BitConverter.ToUInt16(msg, 44)).Take(BitConverter.ToUInt16(msg, 46) * 2).Select(Function(b) CByte((((b Xor &HA5) >> 4) Or ((b Xor &HA5) << 4)) And &HFF)).ToArray())
        ' Only the login sa with password sa is accepted, unlike SQL Server, which checks the
        ' logins configured on it.
        If Not user.Equals("sa", StringComparison.OrdinalIgnoreCase) OrElse password <> "sa" Then
            w.Message(True, 18456, 14, "Login failed for user '" & user & "'.")
            w.Done(&HFD, 2, 0, 0)
            Return
        End If
        Try
            OpenDb(dbName)
        Catch ex As TdsException
            w.Message(True, 4060, 11, "Cannot open database """ & dbName & """ requested by the login. The login failed.")
            w.Message(True, 18456, 14, "Login failed for user '" & user & "'.")
            w.Done(&HFD, 2, 0, 0)
            Return
        End Try
        m_LoginDb = m_Db.Name
        w.EnvChange(1, m_Db.Name, "master")
        w.Message(False, 5701, 0, "Changed database context to '" & m_Db.Name & "'.")
        w.EnvChangeBin(7, TdsWriter.Collation, {})
        w.EnvChange(2, "us_english", "")
        w.Message(False, 5703, 0, "Changed language setting to us_english.")
        w.Token(&HAD, Sub(t)
                          t.B(1) : t.Bytes({&H74, 0, 0, 4}) : t.BVarChar("Microsoft SQL Server") : t.Bytes({12, 0, 7, &HD0})
                      End Sub)
        w.EnvChange(4, m_PacketSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub OpenDb(name As String)
        Dim path = Server.DbPath(name)
        If path Is Nothing Then Throw New TdsException(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        Dim old = m_Db
        m_Db = New Db(IO.Path.GetFileNameWithoutExtension(path), path, Function() m_Db.Name)
        old?.Dispose()
    End Sub

    Private Sub ResetConnection(keepTran As Boolean)
        m_FmtOnly = False : m_Browse = False
        If m_Tran IsNot Nothing AndAlso Not keepTran Then
            m_Db.Exec("ROLLBACK") : m_Tran = Nothing
        End If
        If m_Db IsNot Nothing AndAlso Not m_Db.Name.Equals(m_LoginDb, StringComparison.OrdinalIgnoreCase) AndAlso m_Tran Is Nothing Then OpenDb(m_LoginDb)
    End Sub

    ' ---------------- requests ----------------

    Private Sub Rpc(msg As Byte(), w As TdsWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim nameLen = r.U16()
        ' Only procedure id 10, sp_executesql, is run. Any other id or name ends in error 2812
        ' below, whereas SQL Server runs such procedures.
        Dim proc = If(nameLen = &HFFFF, If(r.U16() = 10, "sp_executesql", "?"), r.Str(nameLen))
        r.U16()
        Dim stmt As String = Nothing
        Dim params As New Dictionary(Of String, Param)
        Dim ok As Boolean
        Try
            Dim idx = 0
            While Not r.AtEnd AndAlso r.Data(r.Pos) <> &HFF AndAlso r.Data(r.Pos) <> &H80
                Dim pname = r.Str(r.B())
                Dim status = r.B()
                Dim t As SqlType = Nothing
                Dim v = r.ParamValue(t)
                If idx = 0 Then
                    stmt = If(TypeOf v Is String, CStr(v), "")
                ElseIf idx > 1 Then
                    ' The declaration string at index 1 is never read, unlike SQL Server, which
                    ' checks the values against it. Each parameter's type comes from its own value
                    ' instead.
                    params(pname.ToLowerInvariant()) = New Param With {.Type = t, .Value = v, .IsDefault = (status And 2) <> 0}
                End If
                idx += 1
            End While
            If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then Throw New TdsException(2812, "Could not find stored procedure '" & proc & "'.")
            ' SET options changed inside sp_executesql revert when it returns (SqlClient puts its
            ' SET FMTONLY / NO_BROWSETABLE for a key-information read with parameters there).
            Dim fmtOnly = m_FmtOnly, browse = m_Browse
            ok = ExecuteBatch(stmt, params, w, True)
            m_FmtOnly = fmtOnly : m_Browse = browse
        Catch ex As TdsException
            w.Message(True, ex.Number, 16, ex.Message)
        End Try
        w.B(&H79) : w.I32(0)
        w.Done(&HFE, If(ok, 0, 2), &HE0, 0)
    End Sub

    Private Sub TransactionManager(msg As Byte(), w As TdsWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim req = r.U16()
        Try
            Select Case req
                Case 5 : BeginTran(w)
                Case 7, 8
                    If Not r.AtEnd Then r.Str(r.B())
                    Dim flags = If(r.AtEnd, 0, r.B())
                    If req = 7 Then CommitTran(w) Else RollbackTran(w)
                    If (flags And 1) <> 0 Then BeginTran(w)
                Case 9 : m_Db.Exec("SAVEPOINT [" & r.Str(r.B()) & "]")
                ' Only begin, commit, rollback and savepoint requests are served here. Every other
                ' transaction manager request, such as promotion, gets error 628, while SQL Server
                ' serves these too.
                Case Else : Throw New TdsException(628, "Cannot issue this transaction request: it is not supported by this server.")
            End Select
            w.Done(&HFD, 0, 0, 0)
        Catch ex As TdsException
            w.Message(True, ex.Number, 16, ex.Message)
            w.Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    Private Sub BeginTran(w As TdsWriter)
        ' A nested begin is ignored, so transactions never nest and @@TRANCOUNT is only ever 0 or
        ' 1. SQL Server counts each level instead.
        If m_Tran IsNot Nothing Then Return
        m_Db.Exec("BEGIN IMMEDIATE")
        m_Tran = BitConverter.GetBytes(Interlocked.Increment(s_TranSeq))
        w.EnvChangeBin(8, m_Tran, {})
    End Sub

    Private Sub CommitTran(w As TdsWriter)
        If m_Tran Is Nothing Then Throw New TdsException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        m_Db.Exec("COMMIT")
        w.EnvChangeBin(9, {}, m_Tran)
        m_Tran = Nothing
    End Sub

    Private Sub RollbackTran(w As TdsWriter)
        If m_Tran Is Nothing Then Throw New TdsException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        m_Db.Exec("ROLLBACK")
        w.EnvChangeBin(10, {}, m_Tran)
        m_Tran = Nothing
    End Sub

    ''' <summary>Runs the statements of a batch; stops at the first error, which goes back as an ERROR token.</summary>
    Private Function ExecuteBatch(text As String, params As Dictionary(Of String, Param), w As TdsWriter, inProc As Boolean) As Boolean
        Dim stmts = Translator.SplitStatements(Translator.Tokenize(text))
        Dim doneTok = If(inProc, &HFF, &HFD)
        For i = 0 To stmts.Count - 1
            Dim more = If(inProc OrElse i < stmts.Count - 1, 1, 0)
            Dim sw As New TdsWriter
            Try
                Dim count As Long = -1, curCmd = 0
                ExecuteStatement(stmts(i), params, sw, count, curCmd)
                w.Bytes(sw.Buf.ToArray())
                w.Done(doneTok, more Or If(count >= 0, &H10, 0), curCmd, Math.Max(count, 0))
            Catch ex As Exception
                Dim te = TryCast(ex, TdsException)
                If te Is Nothing AndAlso TypeOf ex Is SqliteException Then te = Db.MapError(ex.Message)
                w.Message(True, If(te Is Nothing, 50000, te.Number), 16, If(te Is Nothing, ex.Message, te.Message))
                w.Done(doneTok, If(inProc, 1, 0) Or 2, 0, 0)
                Return False
            End Try
        Next
        If stmts.Count = 0 AndAlso Not inProc Then w.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    Private Sub ExecuteStatement(toks As List(Of Tok), params As Dictionary(Of String, Param), w As TdsWriter, ByRef count As Long, ByRef curCmd As Integer)
        m_Db.ResetCatalogCache()
        Dim first = toks(0).Text.ToUpperInvariant()
        Dim second = If(toks.Count > 1, toks(1).Text.ToUpperInvariant(), "")
        Select Case first
            Case "SET"
                If Server.Trace Then Console.WriteLine("[" & m_Db.Name & "] " & Translator.Render(toks))
                Dim onOff = toks.Last().Is("ON")
                For Each t In toks.Skip(1)
                    ' Only FMTONLY and NO_BROWSETABLE are remembered, and ON is taken from the
                    ' last token. Every other SET option is accepted and has no effect, unlike SQL
                    ' Server.
                    If t.Is("FMTONLY") Then m_FmtOnly = onOff
                    If t.Is("NO_BROWSETABLE") Then m_Browse = onOff
                Next
                Return
            Case "USE"
                Dim old = m_Db.Name
                OpenDb(toks(1).Name)
                w.EnvChange(1, m_Db.Name, old)
                Return
            Case "BEGIN"
                If second = "TRAN" OrElse second = "TRANSACTION" Then BeginTran(w) : Return
            Case "COMMIT"
                CommitTran(w) : Return
            Case "ROLLBACK"
                RollbackTran(w) : Return
            Case "TRUNCATE"
                toks = Translator.Tokenize("DELETE FROM " & toks(2).Text)
                first = "DELETE"
        End Select
        If (first = "CREATE" OrElse first = "DROP") AndAlso second = "DATABASE" Then
            If m_Tran IsNot Nothing Then Throw New TdsException(226, first & " DATABASE statement not allowed within multi-statement transaction.")
            If first = "CREATE" Then Server.CreateDatabase(toks(2).Name) Else Server.DropDatabase(toks(2).Name)
            Return
        End If
        If m_FmtOnly AndAlso first <> "SELECT" Then Return
        If first = "CREATE" AndAlso second = "TABLE" Then CreateTable(toks) : Return
        If first = "ALTER" AndAlso second = "TABLE" Then AlterTable(toks) : Return
        If first = "CREATE" OrElse first = "DROP" Then
            toks = toks.Where(Function(t) Not t.Is("CLUSTERED") AndAlso Not t.Is("NONCLUSTERED")).ToList()
        End If

        Dim paramTypes = If(params Is Nothing, Nothing, params.ToDictionary(Function(p) p.Key, Function(p) p.Value.Type))
        ' @@SPID is always 51 and @@ERROR always 0 here, unlike SQL Server, where they give the
        ' session id and the last error number.
        Dim vars As New Dictionary(Of String, Tok) From {
            {"@@VERSION", New Tok(TK.Str, "'Microsoft SQL Server " & Server.ProductVersion & " (stand-in over SQLite)'")},
            {"@@SERVERNAME", New Tok(TK.Str, "'" & Server.ServerName & "'")}, {"@@SPID", New Tok(TK.Num, "51")},
            {"@@TRANCOUNT", New Tok(TK.Num, If(m_Tran Is Nothing, "0", "1"))}, {"@@ROWCOUNT", New Tok(TK.Word, "changes()")},
            {"@@IDENTITY", New Tok(TK.Word, "last_insert_rowid()")}, {"@@ERROR", New Tok(TK.Num, "0")}, {"@@LANGUAGE", New Tok(TK.Str, "'us_english'")}}
        Dim tr = Translator.Translate(toks, m_Db, paramTypes, vars)
        If Server.Trace Then Console.WriteLine("[" & m_Db.Name & "] " & tr.Sql)
        If tr.UsesDatabaseList Then m_Db.FillDatabaseList(Server.ListDatabases())
        Dim isDml = first = "INSERT" OrElse first = "UPDATE" OrElse first = "DELETE"
        Dim res = m_Db.RunTranslated(tr, params, m_FmtOnly, m_Browse, isDml)
        If res.Columns IsNot Nothing Then
            w.ColMetaData(res.Columns)
            If m_Browse Then
                Dim tables = res.Columns.Where(Function(c) c.BaseTable IsNot Nothing).Select(Function(c) c.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
                w.TabName(tables)
                w.ColInfo(res.Columns, tables)
            End If
            For Each row In res.Rows
                w.Row(res.Columns, row)
            Next
            count = res.Rows.Count : curCmd = &HC1
        ElseIf isDml Then
            count = res.RowsAffected
            curCmd = If(first = "INSERT", &HC3, If(first = "UPDATE", &HC5, &HC4))
        End If
    End Sub

    Private Sub CreateTable(toks As List(Of Tok))
        Dim open = toks.FindIndex(Function(t) t.Is("("))
        Dim table = toks(open - 1).Name
        Dim cols As New List(Of ColumnDef), cons As New List(Of String)
        For Each item In Translator.SplitItems(toks, open + 1, Translator.Match(toks, open))
            If item(0).Is("CONSTRAINT") Then item = item.Skip(2).ToList()
            If item(0).Is("PRIMARY") OrElse item(0).Is("UNIQUE") Then
                Dim names = item.SkipWhile(Function(t) Not t.Is("(")).Where(Function(t) t.IsName AndAlso Not t.Is("ASC") AndAlso Not t.Is("DESC")).Select(Function(t) t.Name).ToList()
                If item(0).Is("PRIMARY") Then
                    For Each c In cols.Where(Function(x) names.Contains(x.Name, StringComparer.OrdinalIgnoreCase))
                        c.Pk = True
                    Next
                Else
                    cons.Add("UNIQUE (" & String.Join(", ", names.Select(Function(n) "[" & n & "]")) & ")")
                End If
            ElseIf Not (item(0).Is("FOREIGN") OrElse item(0).Is("CHECK") OrElse item(0).Is("INDEX")) Then
                ' Items that start with FOREIGN, CHECK or INDEX are skipped, so such constraints
                ' and indexes are never created or enforced, unlike SQL Server.
                cols.Add(Translator.ParseColumn(item, m_Db))
            End If
        Next
        m_Db.CreateTable(table, cols, cons)
    End Sub

    ''' <summary>ALTER TABLE t ADD col..., ALTER COLUMN col, DROP COLUMN col.</summary>
    Private Sub AlterTable(toks As List(Of Tok))
        Dim table = toks(2).Name
        If Not m_Db.TableExists(table) Then Throw New TdsException(4902, "Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
        Dim cols = m_Db.CurrentColumns(table)
        Dim keep As New HashSet(Of String)(cols.Select(Function(c) c.Name), StringComparer.OrdinalIgnoreCase)
        Dim verb = toks(3).Text.ToUpperInvariant()
        Dim rest = toks.Skip(If(toks(4).Is("COLUMN"), 5, 4)).ToList()
        Select Case verb
            Case "ADD"
                For Each item In Translator.SplitItems(rest, 0, rest.Count)
                    Dim c = Translator.ParseColumn(item, m_Db)
                    If keep.Contains(c.Name) Then Throw New TdsException(2705, "Column names in each table must be unique. Column name '" & c.Name & "' in table '" & table & "' is specified more than once.")
                    cols.Add(c)
                Next
            Case "ALTER"
                Dim c = Translator.ParseColumn(rest, m_Db)
                Dim i = cols.FindIndex(Function(x) x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New TdsException(4924, "ALTER TABLE ALTER COLUMN failed because column '" & c.Name & "' does not exist in table '" & table & "'.")
                c.Pk = c.Pk OrElse cols(i).Pk
                If c.DefaultSql Is Nothing Then c.DefaultSql = cols(i).DefaultSql
                cols(i) = c
            Case "DROP"
                For Each item In Translator.SplitItems(rest, 0, rest.Count)
                    cols.RemoveAll(Function(x) x.Name.Equals(item(0).Name, StringComparison.OrdinalIgnoreCase))
                Next
            Case Else
                Throw New TdsException(50000, "ALTER TABLE " & verb & " is not supported by this server.")
        End Select
        m_Db.Rebuild(table, cols, keep)
    End Sub
End Class
