' Stands in for Microsoft SQL Server: conversions between TDS values, the SQLite storage forms
' (GUIDs as upper-case text, datetimes as sortable text, bits as 0/1) and T-SQL conversion rules.
Imports System.Globalization
Imports System.Numerics

Public Module Convert
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Base1900 As New DateTime(1900, 1, 1)
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    ''' <summary>Storage text of a date for a column of the given type (datetime rounds to 1/300 s).</summary>
    Public Function DateText(d As DateTime, typeName As String) As String
        Select Case typeName
            Case "date" : Return d.ToString("yyyy-MM-dd", Inv)
            Case "smalldatetime"
                ' This rounds at exactly 30 seconds, so 10:00:29.999 stays 10:00 here. SQL Server
                ' rounds 29.999 seconds or more up, to 10:01.
                Dim m = Math.Round(d.TimeOfDay.TotalSeconds / 60, MidpointRounding.AwayFromZero)
                Return d.Date.AddMinutes(m).ToString(DateFormat, Inv)
            Case Else
                Dim t = Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3, MidpointRounding.AwayFromZero)
                Return d.Date.AddMilliseconds(Math.Round(t / 0.3, MidpointRounding.AwayFromZero)).ToString(DateFormat, Inv)
        End Select
    End Function

    Public Function ParseDate(v As Object, ByRef d As DateTime) As Boolean
        If TypeOf v Is DateTime Then d = CType(v, DateTime) : Return True
        If TypeOf v Is Long OrElse TypeOf v Is Double Then d = Base1900.AddDays(CDbl(v)) : Return True
        Dim s = TryCast(v, String)
        Return s IsNot Nothing AndAlso DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Public Function ParseGuid(v As Object, ByRef g As Guid) As Boolean
        Dim bytes = TryCast(v, Byte())
        If bytes IsNot Nothing AndAlso bytes.Length = 16 Then g = New Guid(bytes) : Return True
        Return v IsNot Nothing AndAlso Guid.TryParse(v.ToString(), g)
    End Function

    Public Function ToText(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
        If TypeOf v Is Byte() Then Return "0x" & System.Convert.ToHexString(CType(v, Byte()))
        Return System.Convert.ToString(v, Inv)
    End Function

    ''' <summary>Converts a stored value the way an assignment to a column of this type does (used by the
    ''' triggers that keep each column in its storage form). Values that do not convert stay as they are.</summary>
    Public Function ToStorage(v As Object, typeName As String) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return v
        Select Case typeName
            Case "uniqueidentifier"
                Dim g As Guid
                If ParseGuid(v, g) Then Return g.ToString("D").ToUpperInvariant()
            Case "datetime", "smalldatetime", "date"
                Dim d As DateTime
                If ParseDate(v, d) Then Return DateText(d, typeName)
            Case "bit"
                Dim s = ToText(v).Trim()
                If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                Dim n As Double
                If Double.TryParse(s, NumberStyles.Float, Inv, n) Then Return If(n <> 0, 1L, 0L)
        End Select
        Return v
    End Function

    ''' <summary>A TDS parameter value (raw bytes of a fixed or short type) as a SQLite value.</summary>
    Public Function FromTds(t As SqlType, b As Byte()) As Object
        Select Case t.Name
            Case "tinyint" : Return CLng(b(0))
            Case "smallint" : Return CLng(BitConverter.ToInt16(b, 0))
            Case "int" : Return CLng(BitConverter.ToInt32(b, 0))
            Case "bigint" : Return BitConverter.ToInt64(b, 0)
            Case "bit" : Return If(b(0) <> 0, 1L, 0L)
            Case "float" : Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case "real" : Return CDbl(BitConverter.ToSingle(b, 0))
            Case "money", "smallmoney"
                Dim v As Long = If(b.Length = 4, BitConverter.ToInt32(b, 0), (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4))
                Return v / 10000.0
            Case "uniqueidentifier" : Return New Guid(b).ToString("D").ToUpperInvariant()
            Case "datetime"
                Dim days = BitConverter.ToInt32(b, 0), t300 = BitConverter.ToUInt32(b, 4)
                Return Base1900.AddDays(days).AddMilliseconds(Math.Round(t300 / 0.3, MidpointRounding.AwayFromZero)).ToString(DateFormat, Inv)
            Case "smalldatetime"
                Return Base1900.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)).ToString(DateFormat, Inv)
            Case "date"
                Dim days = b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
                Return New DateTime(1, 1, 1).AddDays(days).ToString(DateFormat, Inv)
            Case "decimal"
                ' The value is kept as a double, so a decimal with more than about 15 significant
                ' digits loses its last digits, which SQL Server keeps exact. For example,
                ' 1234567890123456789 comes back as 1234567890123456768.
                Dim mag As New BigInteger(b.Skip(1).Concat(New Byte() {0}).ToArray())
                Dim d = CDec(mag) / CDec(Math.Pow(10, t.Scale))
                Return CDbl(If(b(0) = 0, -d, d))
        End Select
        Return Nothing
    End Function

    ''' <summary>A SQLite value as the TDS bytes of a column of type t; Nothing sends NULL.</summary>
    Public Function ToTds(t As SqlType, v As Object) As Byte()
        Select Case t.Name
            Case "tinyint", "smallint", "int", "bigint"
                Dim n As Long
                If TypeOf v Is Long Then
                    n = CLng(v)
                ElseIf TypeOf v Is Double Then
                    n = CLng(Math.Truncate(CDbl(v)))
                Else
                    Dim d As Double
                    If Not Double.TryParse(ToText(v), NumberStyles.Float, Inv, d) Then Return Nothing
                    n = CLng(Math.Truncate(d))
                End If
                Select Case t.Name
                    ' Only the low byte is kept, so 300 sends 44 and -1 sends 255. SQL Server
                    ' refuses a value outside 0 to 255 with an arithmetic overflow error.
                    Case "tinyint" : Return {CByte(n And 255)}
                    Case "smallint" : Return BitConverter.GetBytes(CShort(n))
                    Case "int" : Return BitConverter.GetBytes(CInt(n))
                    Case Else : Return BitConverter.GetBytes(n)
                End Select
            Case "bit"
                Dim s = ToStorage(v, "bit")
                If Not TypeOf s Is Long Then Return Nothing
                Return {CByte(s)}
            Case "float", "real", "decimal", "money", "smallmoney"
                Dim d As Double
                If TypeOf v Is Long OrElse TypeOf v Is Double Then
                    d = CDbl(v)
                ElseIf Not Double.TryParse(ToText(v), NumberStyles.Float, Inv, d) Then
                    Return Nothing
                End If
                If t.Name = "float" Then Return BitConverter.GetBytes(d)
                If t.Name = "real" Then Return BitConverter.GetBytes(CSng(d))
                Dim scaled = BigInteger.Abs(New BigInteger(Math.Round(CDec(d), t.Scale) * CDec(Math.Pow(10, t.Scale))))
                Dim mag = scaled.ToByteArray()
                Dim r(16) As Byte
                r(0) = If(d < 0, CByte(0), CByte(1))
                Buffer.BlockCopy(mag, 0, r, 1, Math.Min(16, mag.Length))
                Return r
            Case "uniqueidentifier"
                Dim g As Guid
                Return If(ParseGuid(v, g), g.ToByteArray(), Nothing)
            Case "datetime", "smalldatetime", "time", "date"
                Dim d As DateTime
                If Not ParseDate(v, d) Then Return Nothing
                If t.Name = "date" Then
                    Dim days = CInt((d.Date - DateTime.MinValue).TotalDays)
                    Return {CByte(days And 255), CByte((days >> 8) And 255), CByte((days >> 16) And 255)}
                End If
                Dim dayNo = CInt((d.Date - Base1900).TotalDays)
                If t.Name = "smalldatetime" Then
                    Dim m = CInt(Math.Round(d.TimeOfDay.TotalSeconds / 60, MidpointRounding.AwayFromZero))
                    If m >= 1440 Then dayNo += 1 : m = 0
                    Return BitConverter.GetBytes(CUShort(dayNo)).Concat(BitConverter.GetBytes(CUShort(m))).ToArray()
                End If
                Dim t300 = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3, MidpointRounding.AwayFromZero))
                If t300 >= 25920000 Then dayNo += 1 : t300 = 0
                Return BitConverter.GetBytes(dayNo).Concat(BitConverter.GetBytes(CUInt(t300))).ToArray()
            Case "varbinary", "binary", "image"
                ' A text value goes as its UTF-8 bytes. SQL Server converts nvarchar to varbinary
                ' as UTF-16 bytes, so N'a' is 0x6100 there and 0x61 here.
                Return If(TryCast(v, Byte()), Encoding.UTF8.GetBytes(ToText(v)))
            Case Else
                Dim s = ToText(v)
                If (t.Name = "nchar" OrElse t.Name = "char") AndAlso t.Length > 0 AndAlso s.Length < t.Length Then s = s.PadRight(t.Length)
                Return If(t.IsUnicode, Encoding.Unicode.GetBytes(s), TdsWriter.Ansi.GetBytes(s))
        End Select
    End Function

    ''' <summary>True when some value of the column cannot be sent as the column's type (it then goes as NULL).</summary>
    Public Function ToTdsFails(t As SqlType, rows As List(Of Object()), col As Integer) As Boolean
        Return rows.Any(Function(r) ToTds(t, r(col)) Is Nothing)
    End Function

    ''' <summary>The type of a result column that has no declared type, from its values.</summary>
    Public Function TypeFromValues(rows As List(Of Object()), col As Integer) As SqlType
        Dim kind = "", maxLen = 0
        For Each r In rows
            Dim v = r(col)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
            Dim k As String
            If TypeOf v Is Long Then
                k = If(CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue, "bigint", "int")
                If kind = "bigint" AndAlso k = "int" Then k = "bigint"
            ElseIf TypeOf v Is Double Then
                k = "float"
            ElseIf TypeOf v Is Byte() Then
                k = "varbinary"
            Else
                Dim s = CStr(v)
                maxLen = Math.Max(maxLen, s.Length)
                k = If(IsDateText(s, False), "date", If(IsDateText(s, True), "datetime", "nvarchar"))
            End If
            If kind = "" OrElse kind = k Then
                kind = k
            ElseIf (kind = "int" OrElse kind = "bigint" OrElse kind = "float") AndAlso (k = "int" OrElse k = "bigint" OrElse k = "float") Then
                kind = If(kind = "float" OrElse k = "float", "float", "bigint")
            ElseIf (kind = "date" AndAlso k = "datetime") OrElse (kind = "datetime" AndAlso k = "date") Then
                kind = "datetime"
            Else
                kind = "nvarchar"
            End If
        Next
        If kind = "" Then Return SqlType.Make("nvarchar", 4000)
        If kind = "nvarchar" Then
            For Each r In rows
                If r(col) IsNot Nothing AndAlso Not TypeOf r(col) Is DBNull Then maxLen = Math.Max(maxLen, ToText(r(col)).Length)
            Next
            Return SqlType.Make("nvarchar", If(maxLen > 4000, -1, 4000))
        End If
        Return SqlType.Make(kind, -1)
    End Function

    Private Function IsDateText(s As String, withTime As Boolean) As Boolean
        If withTime Then Return s.Length = 23 AndAlso s(4) = "-"c AndAlso s(10) = " "c AndAlso s(19) = "."c AndAlso DateTime.TryParseExact(s, DateFormat, Inv, DateTimeStyles.None, Nothing)
        Return s.Length = 10 AndAlso s(4) = "-"c AndAlso DateTime.TryParseExact(s, "yyyy-MM-dd", Inv, DateTimeStyles.None, Nothing)
    End Function
End Module
