' Stands in for Microsoft SQL Server: the TDS 7.4 wire format (packets, tokens, value encodings)
' as the managed SqlClient speaks it.

Public Class TdsPacketStream
    Private ReadOnly m_Stream As Stream
    Private m_PacketId As Byte
    Public PacketSize As Integer = 4096

    Public Sub New(s As Stream)
        m_Stream = s
    End Sub

    ''' <summary>Reads one whole message; Nothing when the client has gone.</summary>
    Public Function ReadMessage(ByRef msgType As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream
        Dim first = True
        Do
            Dim hdr(7) As Byte
            If Not ReadExact(hdr, 8) Then Return Nothing
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            If first Then msgType = hdr(0) : status = hdr(1) : first = False
            Dim body(len - 9) As Byte
            If len > 8 AndAlso Not ReadExact(body, len - 8) Then Return Nothing
            ms.Write(body, 0, len - 8)
            If (hdr(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim off = 0
        While off < count
            Dim n = m_Stream.Read(buf, off, count - off)
            If n <= 0 Then Return False
            off += n
        End While
        Return True
    End Function

    ''' <summary>Sends a message as type 4 (tabular result) packets of at most PacketSize bytes.</summary>
    Public Sub WriteMessage(data As Byte())
        Dim max = PacketSize - 8, off = 0
        Do
            Dim n = Math.Min(max, data.Length - off)
            Dim last = off + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = 4 : pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And 255)
            ' Bytes 4 and 5 hold the big-endian SPID, fixed at 51 for every connection here,
            ' whereas SQL Server sends each session's own id.
            pkt(4) = 0 : pkt(5) = 51 : pkt(6) = m_PacketId : pkt(7) = 0
            m_PacketId = CByte((m_PacketId + 1) And 255)
            Buffer.BlockCopy(data, off, pkt, 8, n)
            m_Stream.Write(pkt, 0, pkt.Length)
            off += n
            If last Then Exit Do
        Loop
        m_Stream.Flush()
    End Sub
End Class

''' <summary>A T-SQL type as declared (name lower case, length in characters, -1 for max).</summary>
Public Class SqlType
    Public Name As String = "nvarchar"
    Public Length As Integer = 4000
    Public Precision As Integer
    Public Scale As Integer

    Public Shared Function Make(name As String, Optional length As Integer = 0, Optional prec As Integer = 0, Optional scale As Integer = 0) As SqlType
        Return New SqlType With {.Name = name, .Length = length, .Precision = prec, .Scale = scale}
    End Function

    ''' <summary>Parses a declaration such as NVARCHAR(20), DECIMAL(18,2) or INTEGER (SQLite's key type).</summary>
    Public Shared Function Parse(decl As String) As SqlType
        Dim t As New SqlType
        Dim s = decl.Trim().ToLowerInvariant()
        Dim p = s.IndexOf("("c)
        Dim args As String() = {}
        If p >= 0 Then
            args = s.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c)
            s = s.Substring(0, p).Trim()
        End If
        s = s.Split(" "c)(0)
        ' Unknown type names become nvarchar(4000), and datetime2, datetimeoffset and xml fold
        ' into datetime and ntext, whereas SQL Server rejects an undefined type name and keeps
        ' those three as types of their own.
        Select Case s
            Case "integer" : s = "int"
            Case "numeric" : s = "decimal"
            Case "sysname" : s = "nvarchar" : args = {"128"}
            Case "xml" : s = "ntext"
            Case "datetime2", "datetimeoffset" : s = "datetime"
            Case "rowversion", "timestamp" : s = "varbinary" : args = {"8"}
            Case "text", "ntext", "image", "uniqueidentifier", "bit", "tinyint", "smallint", "int", "bigint", "float", "real",
                 "datetime", "smalldatetime", "date", "money", "smallmoney", "decimal", "varchar", "nvarchar", "char", "nchar",
                 "varbinary", "binary", "time"
            Case Else : s = "nvarchar" : args = {"4000"}
        End Select
        t.Name = s
        If t.IsText Then
            t.Length = If(args.Length = 0, If(s = "text" OrElse s = "ntext", -1, 1), If(args(0).Trim() = "max", -1, CInt(Val(args(0)))))
            If s = "text" OrElse s = "ntext" Then t.Length = -1
        ElseIf s = "varbinary" OrElse s = "binary" OrElse s = "image" Then
            t.Length = If(args.Length = 0, If(s = "image", -1, 1), If(args(0).Trim() = "max", -1, CInt(Val(args(0)))))
        ElseIf s = "decimal" Then
            t.Precision = If(args.Length > 0, CInt(Val(args(0))), 18) : t.Scale = If(args.Length > 1, CInt(Val(args(1))), 0)
        ElseIf s = "money" OrElse s = "smallmoney" Then
            t.Precision = 19 : t.Scale = 4
        End If
        Return t
    End Function

    Public ReadOnly Property IsText As Boolean
        Get
            Return Name = "nvarchar" OrElse Name = "varchar" OrElse Name = "nchar" OrElse Name = "char" OrElse Name = "text" OrElse Name = "ntext"
        End Get
    End Property

    Public ReadOnly Property IsUnicode As Boolean
        Get
            Return Name.StartsWith("n")
        End Get
    End Property

    Public ReadOnly Property IsDate As Boolean
        Get
            Return Name = "datetime" OrElse Name = "smalldatetime" OrElse Name = "date" OrElse Name = "time"
        End Get
    End Property

    Public ReadOnly Property IsInteger As Boolean
        Get
            Return Name = "int" OrElse Name = "bigint" OrElse Name = "smallint" OrElse Name = "tinyint"
        End Get
    End Property

    ''' <summary>The declaration text, e.g. NVARCHAR(20) (max as -1); this is also the SQLite column type.</summary>
    Public Overrides Function ToString() As String
        If IsText OrElse Name = "varbinary" OrElse Name = "binary" Then
            If Name = "text" OrElse Name = "ntext" Then Return Name.ToUpperInvariant()
            Return Name.ToUpperInvariant() & "(" & If(Length < 0, "-1", Length.ToString()) & ")" ' SQLite takes no MAX here
        End If
        If Name = "decimal" Then Return "DECIMAL(" & Precision & "," & Scale & ")"
        Return Name.ToUpperInvariant()
    End Function
End Class

''' <summary>Builds a token stream (little-endian) for one response message.</summary>
Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream
    ' Latin1_General_CI_AS (code page 1252)
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Public Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And 255))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(v As Byte())
        Buf.Write(v, 0, v.Length)
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Writes a token whose body starts with a USHORT length.</summary>
    Public Sub Token(tok As Byte, body As Action(Of TdsWriter))
        Dim w As New TdsWriter
        body(w)
        B(tok) : U16(CInt(w.Buf.Length)) : Bytes(w.Buf.ToArray())
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Token(&HE3, Sub(w)
                        w.B(type) : w.BVarChar(newValue) : w.BVarChar(oldValue)
                    End Sub)
    End Sub

    Public Sub EnvChangeBin(type As Integer, newValue As Byte(), oldValue As Byte())
        Token(&HE3, Sub(w)
                        w.B(type) : w.B(newValue.Length) : w.Bytes(newValue) : w.B(oldValue.Length) : w.Bytes(oldValue)
                    End Sub)
    End Sub

    Public Sub Message(isError As Boolean, number As Integer, cls As Integer, text As String)
        Token(If(isError, CByte(&HAA), CByte(&HAB)), Sub(w)
                                                         ' The state byte and the line number are always 1
                                                         ' and the procedure name is empty, whereas SQL
                                                         ' Server reports the actual state, procedure and
                                                         ' line.
                                                         w.I32(number) : w.B(1) : w.B(cls) : w.UsVarChar(text)
                                                         w.BVarChar(Server.ServerName) : w.BVarChar("") : w.I32(1)
                                                     End Sub)
    End Sub

    Public Sub Done(tok As Byte, status As Integer, curCmd As Integer, rows As Long)
        B(tok) : U16(status) : U16(curCmd) : I64(rows)
    End Sub

    ' ---- result sets ----

    Public Sub ColMetaData(cols As List(Of ResultColumn))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0)
            ' updatability 2 (the client reads it through the mask 0x0B, so 1 would read as read-only)
            Dim flags = If(c.Nullable, 1, 0) Or If(c.IsExpression OrElse c.BaseTable Is Nothing, 0, 8) Or If(c.Identity, &H10, 0)
            U16(flags)
            If c.Nullable OrElse FixedType(c.Type) = 0 Then TypeInfo(c.Type) Else B(FixedType(c.Type))
            BVarChar(c.Name)
        Next
    End Sub

    ''' <summary>The fixed-length type token a NOT NULL column of this type is sent as (0: none).</summary>
    Private Shared Function FixedType(t As SqlType) As Integer
        Select Case t.Name
            Case "tinyint" : Return &H30
            Case "smallint" : Return &H34
            Case "int" : Return &H38
            Case "bigint" : Return &H7F
            Case "bit" : Return &H32
            Case "float" : Return &H3E
            Case "real" : Return &H3B
            Case "datetime", "time" : Return &H3D
            Case "smalldatetime" : Return &H3A
        End Select
        Return 0
    End Function

    Private Sub TypeInfo(t As SqlType)
        Select Case t.Name
            Case "tinyint" : B(&H26) : B(1)
            Case "smallint" : B(&H26) : B(2)
            Case "int" : B(&H26) : B(4)
            Case "bigint" : B(&H26) : B(8)
            Case "bit" : B(&H68) : B(1)
            Case "uniqueidentifier" : B(&H24) : B(16)
            Case "float" : B(&H6D) : B(8)
            Case "real" : B(&H6D) : B(4)
            ' Money and smallmoney go out as DECIMALN, and every DECIMALN declares the 17-byte
            ' maximum length, whereas SQL Server sends money as MONEYN and sizes DECIMALN by
            ' precision (5, 9, 13 or 17 bytes).
            Case "decimal", "money", "smallmoney" : B(&H6A) : B(17) : B(t.Precision) : B(t.Scale)
            ' Time columns are described as DATETIMN, where SQL Server sends TIMEN with a scale.
            Case "datetime", "time" : B(&H6F) : B(8)
            Case "smalldatetime" : B(&H6F) : B(4)
            Case "date" : B(&H28)
            ' Image columns go out as varbinary(max), and text and ntext fall to the branch below
            ' with length -1 as varchar(max) and nvarchar(max), where SQL Server sends the IMAGE,
            ' TEXT and NTEXT tokens.
            Case "varbinary", "binary", "image"
                B(&HA5) : U16(If(t.Length < 0 OrElse t.Length > 8000, &HFFFF, t.Length))
            Case Else
                Dim uni = t.IsUnicode, max = If(uni, 4000, 8000)
                Dim fixedLen = (t.Name = "nchar" OrElse t.Name = "char") AndAlso t.Length > 0 AndAlso t.Length <= max
                B(If(fixedLen, If(uni, &HEF, &HAF), If(uni, &HE7, &HA7)))
                U16(If(t.Length < 0 OrElse t.Length > max, &HFFFF, t.Length * If(uni, 2, 1)))
                ' Every character column carries the one fixed collation, where SQL Server sends
                ' the column's own collation.
                Bytes(Collation)
        End Select
    End Sub

    Public Sub Row(cols As List(Of ResultColumn), values As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1
            If Not cols(i).Nullable AndAlso FixedType(cols(i).Type) <> 0 Then
                Bytes(Convert.ToTds(cols(i).Type, values(i)))
            Else
                Value(cols(i).Type, values(i))
            End If
        Next
    End Sub

    ''' <summary>Writes one column value; a value that cannot be read as the column's type goes as NULL.</summary>
    Private Sub Value(t As SqlType, v As Object)
        Dim isPlp = False
        Select Case t.Name
            Case "varbinary", "binary", "image" : isPlp = t.Length < 0 OrElse t.Length > 8000
            Case "decimal", "money", "smallmoney", "tinyint", "smallint", "int", "bigint", "bit", "uniqueidentifier", "float", "real", "datetime", "time", "smalldatetime", "date"
            Case Else : isPlp = t.Length < 0 OrElse t.Length > If(t.IsUnicode, 4000, 8000)
        End Select
        Dim data As Byte() = Nothing
        If v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then data = Convert.ToTds(t, v)
        If isPlp Then
            If data Is Nothing Then I64(-1) : Return
            I64(data.Length)
            If data.Length > 0 Then I32(data.Length) : Bytes(data)
            I32(0)
            Return
        End If
        Select Case t.Name
            Case "tinyint", "smallint", "int", "bigint", "bit", "uniqueidentifier", "float", "real", "datetime", "time", "smalldatetime", "date", "decimal", "money", "smallmoney"
                If data Is Nothing Then B(0) Else B(data.Length) : Bytes(data)
            Case Else
                If data Is Nothing Then U16(&HFFFF) Else U16(data.Length) : Bytes(data)
        End Select
    End Sub

    ' ---- browse mode ----

    Public Sub TabName(tables As List(Of String))
        Token(&HA4, Sub(w)
                        For Each t In tables
                            w.B(1) : w.UsVarChar(t)
                        Next
                    End Sub)
    End Sub

    Public Sub ColInfo(cols As List(Of ResultColumn), tables As List(Of String))
        Token(&HA5, Sub(w)
                        For i = 0 To cols.Count - 1
                            Dim c = cols(i)
                            Dim tn = If(c.BaseTable Is Nothing, 0, tables.FindIndex(Function(x) String.Equals(x, c.BaseTable, StringComparison.OrdinalIgnoreCase)) + 1)
                            Dim diff = tn > 0 AndAlso Not String.Equals(c.BaseColumn, c.Name, StringComparison.Ordinal)
                            w.B(i + 1) : w.B(tn)
                            w.B(If(tn = 0, 4, 0) Or If(c.IsKey, 8, 0) Or If(c.Hidden, &H10, 0) Or If(diff, &H20, 0))
                            If diff Then w.BVarChar(c.BaseColumn)
                        Next
                    End Sub)
    End Sub
End Class

''' <summary>Reads fields out of a request message.</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(d As Byte(), Optional start As Integer = 0)
        Data = d : Pos = start
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property
    Public Function B() As Integer
        Pos += 1 : Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(Data, Pos - 8)
    End Function
    Public Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Buffer.BlockCopy(Data, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function Str(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(Data, Pos - chars * 2, chars * 2)
    End Function
    Public Sub SkipAllHeaders()
        Dim total = I32()
        Pos += total - 4
    End Sub

    ''' <summary>Reads an RPC parameter's TYPE_INFO and value.</summary>
    Public Function ParamValue(ByRef t As SqlType) As Object
        Dim tok = B()
        Select Case tok
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                Dim maxLen = B()
                Dim n = B()
                t = Nothing
                Select Case tok
                    Case &H26 : t = SqlType.Make(If(maxLen = 1, "tinyint", If(maxLen = 2, "smallint", If(maxLen = 4, "int", "bigint"))))
                    Case &H68 : t = SqlType.Make("bit")
                    Case &H6D : t = SqlType.Make(If(maxLen = 4, "real", "float"))
                    Case &H6E : t = SqlType.Make("money", 0, 19, 4)
                    Case &H6F : t = SqlType.Make(If(maxLen = 4, "smalldatetime", "datetime"))
                    Case Else : t = SqlType.Make("uniqueidentifier")
                End Select
                If n = 0 Then Return DBNull.Value
                Return Convert.FromTds(t, Take(n))
            Case &H30, &H34, &H38, &H7F, &H32, &H3E, &H3B, &H3D, &H3A, &H3C, &H7A ' fixed-length types
                Dim map As New Dictionary(Of Integer, String()) From {{&H30, {"tinyint", "1"}}, {&H34, {"smallint", "2"}}, {&H38, {"int", "4"}},
                    {&H7F, {"bigint", "8"}}, {&H32, {"bit", "1"}}, {&H3E, {"float", "8"}}, {&H3B, {"real", "4"}}, {&H3D, {"datetime", "8"}},
                    {&H3A, {"smalldatetime", "4"}}, {&H3C, {"money", "8"}}, {&H7A, {"smallmoney", "4"}}}
                t = SqlType.Make(map(tok)(0), 0, 19, 4)
                Return Convert.FromTds(t, Take(CInt(map(tok)(1))))
            Case &H6A, &H6C ' DECIMALN NUMERICN
                B() : t = SqlType.Make("decimal", 0, B(), B())
                Dim n = B()
                If n = 0 Then Return DBNull.Value
                Return Convert.FromTds(t, Take(n))
            Case &H28 ' DATEN
                t = SqlType.Make("date")
                Dim n = B()
                If n = 0 Then Return DBNull.Value
                Return Convert.FromTds(t, Take(n))
            Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale = B()
                Dim n = B()
                If n = 0 Then Return DBNull.Value
                Dim raw = Take(n)
                Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                t = SqlType.Make("datetime")
                Dim ticks As Long = 0
                For i = tl - 1 To 0 Step -1
                    ticks = (ticks << 8) Or raw(i)
                Next
                ticks *= CLng(Math.Pow(10, 7 - scale))
                If tok = &H29 Then Return Convert.DateText(New DateTime(1900, 1, 1).AddTicks(ticks), "datetime")
                ' A datetimeoffset's trailing two-byte offset is never read, so the value keeps
                ' its UTC date and time and loses the offset that SQL Server would keep.
                Dim days = raw(tl) Or (CInt(raw(tl + 1)) << 8) Or (CInt(raw(tl + 2)) << 16)
                Return Convert.DateText(New DateTime(1, 1, 1).AddDays(days).AddTicks(ticks), "datetime")
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' (N)VARCHAR (N)CHAR VARBINARY BINARY
                Dim maxLen = U16()
                Dim isBin = tok = &HA5 OrElse tok = &HAD
                If Not isBin Then Pos += 5
                Dim uni = tok = &HE7 OrElse tok = &HEF
                Dim name = If(isBin, If(tok = &HA5, "varbinary", "binary"), If(tok = &HE7, "nvarchar", If(tok = &HA7, "varchar", If(tok = &HEF, "nchar", "char"))))
                t = SqlType.Make(name, If(maxLen = &HFFFF, -1, If(uni, maxLen \ 2, maxLen)))
                Dim raw As Byte()
                If maxLen = &HFFFF Then
                    raw = Plp()
                Else
                    Dim n = U16()
                    raw = If(n = &HFFFF, Nothing, Take(n))
                End If
                If raw Is Nothing Then Return DBNull.Value
                If isBin Then Return raw
                Return If(uni, Encoding.Unicode.GetString(raw), TdsWriter.Ansi.GetString(raw))
            Case &H23, &H63, &H22 ' TEXT NTEXT IMAGE
                I32()
                If tok <> &H22 Then Pos += 5
                t = SqlType.Make(If(tok = &H23, "text", If(tok = &H63, "ntext", "image")), -1)
                Dim n = I32()
                If n = -1 Then Return DBNull.Value
                Dim raw = Take(n)
                If tok = &H22 Then Return raw
                Return If(tok = &H63, Encoding.Unicode.GetString(raw), TdsWriter.Ansi.GetString(raw))
            ' Parameter types with no case above, such as xml, sql_variant or table-valued
            ' parameters, fail here, while SQL Server accepts them.
            Case Else
                Throw New TdsException(8016, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & tok.ToString("X2") & " is not supported.")
        End Select
    End Function

    Private Function Plp() As Byte()
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(Data, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function
End Class

''' <summary>An error that goes back to the client as an ERROR token.</summary>
Public Class TdsException
    Inherits Exception
    Public ReadOnly Number As Integer

    Public Sub New(number As Integer, msg As String)
        MyBase.New(msg)
        Me.Number = number
    End Sub
End Class
