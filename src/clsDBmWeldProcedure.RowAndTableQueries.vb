' Reads rows of the mWeldProcedure table from SQL Server and returns them as one typed row, a
' typed table or a typed data set. Every public shared function builds a SELECT of the two
' columns. Depending on the overload, it adds a WHERE clause built from caller-supplied
' SqlParameters or from a single WeldProcedureID, and an ORDER BY clause that always passes
' through BuildOrderBy. Each call opens its own connection from g_strConnectionString and fills a
' fresh typed container through a SqlDataAdapter before returning. Thread aborts are rethrown
' unchanged; any other failure, including an order-by validation error, is wrapped in an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Friend NotInheritable Class clsDBmWeldProcedure

#Region "SELECT"

#Region "GetDataRowLike"
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDBmWeldProcedure.clsDrmWeldProcedure
        ' Stays Nothing unless Fill brings back at least one row, which is how callers detect "not
        ' found".
        Dim drRow As DigitalPilingSystem.clsDBmWeldProcedure.clsDrmWeldProcedure = Nothing

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each fldParameter As SqlParameter In aspParams
                ' The same name serves as the placeholder in the SQL text and, once trimmed, as
                ' the bracketed column name, so it must carry the prefix. Trim removes '@' from
                ' both ends of the name.
                If Not fldParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & fldParameter.ParameterName)
                ' Only String values get LIKE, so % and _ wildcards in the value take effect.
                ' Values of any other type, such as a Guid, are compared with =.
                If TypeOf fldParameter.Value Is String Then
                    lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] LIKE " & fldParameter.ParameterName)
                Else
                    lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] = " & fldParameter.ParameterName)
                End If
            Next
            ' Terms are joined with AND, so a row must satisfy every parameter. With two
            ' parameters the clause becomes "WHERE [WeldProcedureID] = @WeldProcedureID AND
            ' [WeldProcedure] LIKE @WeldProcedure".
            If lstWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    ' The caller's own SqlParameter objects are attached to this command, so their
                    ' names must match the placeholders built above.
                    cmdCmd.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        Using dtDataTable As New clsDBmWeldProcedure.clsDtmWeldProcedure
                            daAdapter.Fill(dtDataTable)
                            ' Any rows after the first are ignored. The cast relies on the typed
                            ' table producing clsDrmWeldProcedure rows.
                            If dtDataTable.Rows.Count > 0 Then drRow = CType(dtDataTable.Rows(0), DigitalPilingSystem.clsDBmWeldProcedure.clsDrmWeldProcedure)
                        End Using
                    End Using
                End Using
                ' The explicit Close comes before the Using block disposes the connection, so the
                ' connection is released even if the Close line is never reached.
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A bare Throw lets the abort propagate with its original stack rather than being
            ' wrapped like other errors below.
            Throw

        Catch ex As Exception
            ' Wraps every other failure, including the missing-'@' check above, keeping the
            ' original exception as InnerException.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function
#End Region 'GetDataRowLike

#Region "GetDataRow"
    ''' <summary>
    ''' Looks up rows by exact WeldProcedureID. It returns the first match, or Nothing when the ID
    ''' is not in the table.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidWeldProcedureID As Guid) As DigitalPilingSystem.clsDBmWeldProcedure.clsDrmWeldProcedure
        Dim drRow As DigitalPilingSystem.clsDBmWeldProcedure.clsDrmWeldProcedure = Nothing

        Try
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    ' AddWithValue infers the SQL type from the Guid argument, so the value is
                    ' sent as a uniqueidentifier.
                    cmdCmd.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        Using dtDataTable As New clsDBmWeldProcedure.clsDtmWeldProcedure
                            daAdapter.Fill(dtDataTable)
                            If dtDataTable.Rows.Count > 0 Then drRow = CType(dtDataTable.Rows(0), DigitalPilingSystem.clsDBmWeldProcedure.clsDrmWeldProcedure)
                        End Using
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return drRow
    End Function
#End Region 'GetDataRow

#Region "GetDataTable"
    ''' <summary>
    ''' Returns every row of the table in no guaranteed order. A table with no rows yields an empty
    ''' typed table, not Nothing.
    ''' </summary>
    Public Shared Function GetDataTable() As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        ' This is the only assignment. Because every Catch branch throws, Return
                        ' is reached only after it has run.
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' Returns every row sorted. The ORDER BY text comes from BuildOrderBy, never from the raw
    ''' argument, so only the two known columns and ASC/DESC reach the SQL. For example,
    ''' "weldprocedure desc" becomes "ORDER BY [WeldProcedure] DESC".
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            ' BuildOrderBy runs inside the Try, so an invalid sort string surfaces as an
            ' ApplicationException wrapped by the Catch below.
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' Unlike the Like variants, every parameter, strings included, is compared with =, so wildcard
    ''' characters in a string match literally. A call with no arguments binds to the parameterless
    ''' overload, but an explicit empty array reaches this one and returns the whole table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each fldParameter As SqlParameter In aspParams
                If Not fldParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & fldParameter.ParameterName)
                ' The equality term is built the same way for every value type. A string parameter
                ' "@WeldProcedure" gives "[WeldProcedure] = @WeldProcedure".
                lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] = " & fldParameter.ParameterName)
            Next
            If lstWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    cmdCmd.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' Combines the equality filter of GetDataTable with a validated sort.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each fldParameter As SqlParameter In aspParams
                If Not fldParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & fldParameter.ParameterName)
                lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] = " & fldParameter.ParameterName)
            Next
            If lstWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
            ' ORDER BY is appended after WHERE; reversing these two appends would produce invalid
            ' SQL.
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    cmdCmd.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' Same filter rules as GetDataRowLike (LIKE for strings, = otherwise), but returns every
    ''' matching row instead of only the first.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each fldParameter As SqlParameter In aspParams
                If Not fldParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & fldParameter.ParameterName)
                If TypeOf fldParameter.Value Is String Then
                    lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] LIKE " & fldParameter.ParameterName)
                Else
                    lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] = " & fldParameter.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    cmdCmd.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' LIKE/= filtering as in GetDataTableLike, followed by a validated ORDER BY.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each fldParameter As SqlParameter In aspParams
                If Not fldParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & fldParameter.ParameterName)
                If TypeOf fldParameter.Value Is String Then
                    lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] LIKE " & fldParameter.ParameterName)
                Else
                    lstWhere.Add("[" & fldParameter.ParameterName.Trim("@"c) & "] = " & fldParameter.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray, " AND ")
            ' The sort clause must come after the WHERE clause built just above it.
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    cmdCmd.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' Returns a table rather than a row, so every row with this ID comes back. The table is empty,
    ''' not Nothing, when the ID is absent.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal guidWeldProcedureID As Guid) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    cmdCmd.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

    ''' <summary>
    ''' The same single-ID filter as above, with the rows sorted by the validated order-by string.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidWeldProcedureID As Guid) As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim dtDataTable As DigitalPilingSystem.clsDBmWeldProcedure.clsDtmWeldProcedure

        Try
            ' The WHERE clause is fixed text with one placeholder, so only the sort part is
            ' assembled from input, and it goes through BuildOrderBy.
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    cmdCmd.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dtDataTable = New clsDBmWeldProcedure.clsDtmWeldProcedure
                        daAdapter.Fill(dtDataTable)
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dtDataTable
    End Function

#End Region 'GetDataTable

#Region "GetDataSet"
    ''' <summary>
    ''' Fills a typed data set rather than a bare table. Rows go into the set's table named
    ''' "mWeldProcedure" through the source-table name passed to Fill.
    ''' </summary>
    Public Shared Function GetDataSet() As DigitalPilingSystem.clsDsmWeldProcedure
        Dim dsDataSet As DigitalPilingSystem.clsDsmWeldProcedure

        Try
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dsDataSet = New clsDsmWeldProcedure
                        ' The table name given here decides which DataTable inside
                        ' clsDsmWeldProcedure receives the rows.
                        daAdapter.Fill(dsDataSet, "mWeldProcedure")
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableSort: all rows, ordered by the validated sort string.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As DigitalPilingSystem.clsDsmWeldProcedure
        Dim dsDataSet As DigitalPilingSystem.clsDsmWeldProcedure

        Try
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnConn As New SqlConnection(g_strConnectionString)
                cnConn.Open()
                Using cmdCmd As New SqlCommand(strSQL, cnConn)
                    Using daAdapter As New SqlDataAdapter(cmdCmd)
                        dsDataSet = New clsDsmWeldProcedure
                        daAdapter.Fill(dsDataSet, "mWeldProcedure")
                    End Using
                End Using
                cnConn.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

#End Region 'GetDataSet

    ''' <summary>
    ''' Turns a comma-separated sort string into a safe ORDER BY list by accepting only whitelisted
    ''' column names and ASC/DESC. For example, "[weldprocedureid] desc, WeldProcedure" becomes
    ''' "[WeldProcedureID] DESC, [WeldProcedure]". An empty string, or a trailing comma, leaves a
    ''' term with no parts and throws "Invalid sort order". A Nothing argument fails at Split.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' These are the only columns that can be sorted on, and they match the columns in the
        ' SELECT lists above. A column added to those queries must also be added here before it
        ' can be sorted on.
        Dim astrColumns() As String = {"WeldProcedureID", "WeldProcedure"}
        Dim lstTerms As New List(Of String)

        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splitting on spaces and tabs with empty entries removed makes "WeldProcedure
            ' DESC" yield exactly two parts.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Each term must be a column alone or a column plus one direction. Something like
            ' "WeldProcedure DESC extra" has three parts and is rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)

            ' Leading '[' and trailing ']' characters are removed, so both bracketed and plain
            ' names are accepted.
            Dim strName As String = astrParts(0).TrimStart("["c).TrimEnd("]"c)
            ' The match ignores case, and the whitelist's own spelling is returned. The caller's
            ' text therefore never reaches the SQL; "weldprocedure" becomes "WeldProcedure".
            Dim strColumn As String = Array.Find(astrColumns, Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
            ' An unknown column fails here before any SQL is built. The message quotes the term as
            ' the caller typed it.
            If strColumn Is Nothing Then Throw New ApplicationException("Invalid sort column: " & astrParts(0))

            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                ' Upper-casing lets "asc" and "Desc" pass, and the output always uses the
                ' upper-case keyword.
                strDirection = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                ' The leading space is added only when a direction is present, so a bare column
                ' yields just "[Column]".
                strDirection = " " & strDirection
            End If

            ' The name is re-bracketed from the whitelist spelling, so even a name typed without
            ' brackets is emitted bracketed.
            lstTerms.Add("[" & strColumn & "]" & strDirection)
        Next

        ' Terms keep the caller's order, which decides the sort priority. For example,
        ' "WeldProcedure, WeldProcedureID DESC" sorts by name first.
        Return Join(lstTerms.ToArray, ", ")
    End Function

#End Region 'SELECT

End Class
