' Reads rows of the PileReStrike table through a connection and transaction supplied by the
' caller, and returns a single typed row, a typed table or a typed data set. The filtered
' overloads turn each SqlParameter's name into a column condition, so "@Zone" becomes "[Zone] =
' @Zone". The Like variants use LIKE instead of "=" for string values. The sorted overloads pass
' the caller's sort text through BuildOrderByClause, which checks each term against
' astrOrderByColumns and rebuilds it before it is appended to the SQL. Each method rethrows
' ThreadAbortException untouched and wraps any other failure in an ApplicationException that keeps
' the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileReStrike
    ' ------------------------------------------------------------------------------------------------
    ' PileReStrike.GetDataRow
    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrPileReStrike
        ' Stays Nothing when no row matches, so a caller must test the result for Nothing; a miss
        ' raises no exception.
        Dim drReturn As clsDrPileReStrike = Nothing
        Try
            ' Each parameter supplies both the column and the value, and the column is the
            ' parameter name without its "@". With @Zone and @IsActive the loop builds "[Zone] =
            ' @Zone" and "[IsActive] = @IsActive", which are joined below into "WHERE [Zone] =
            ' @Zone AND [IsActive] = @IsActive".
            Dim alColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            For Each spParam As SqlParameter In aspParams
                ' This check runs before any command exists. The ApplicationException it throws is
                ' caught by the general handler below and wrapped again with the method prefix.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim("@"c) strips "@" characters from both ends of the name, while the
                ' placeholder keeps the full parameter name.
                alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE, so the query reads the whole table. The
            ' statement has no ORDER BY, so the row returned is whichever one the server delivers
            ' first.
            If alColumns.Count > 0 Then strSQL &= " WHERE " & Join(alColumns.ToArray, " AND ")
            Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are added to this command, and they supply
                ' the values for the placeholders built above.
                cmSELECT.Parameters.AddRange(aspParams)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    Using dt As New clsDtPileReStrike
                        ' The adapter runs the command under stTransaction, so the read sees that
                        ' transaction's uncommitted changes. The connection must be the one the
                        ' transaction belongs to.
                        daSELECT.Fill(dt)
                        ' Only the first row is kept. The cast requires clsDtPileReStrike to
                        ' create clsDrPileReStrike rows; if it fails, the resulting
                        ' InvalidCastException is wrapped by the catch below.
                        If dt.Rows.Count > 0 Then drReturn = CType(dt.Rows(0), clsDrPileReStrike)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so it never ends up wrapped in the
            ' ApplicationException below.
            Throw
        Catch ex As Exception
            ' The wrapper puts the method and table name in front of the original message and
            ' keeps the original as InnerException, so callers can still reach the SQL error.
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrPileReStrike
        Dim drReturn As clsDrPileReStrike = Nothing
        Try
            Dim alColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only the runtime type of Value decides the operator. A String gives LIKE, while
                ' numbers, dates, Guids, booleans and DBNull.Value all give "=". A string with no
                ' wildcards acts as an equality test, except where it contains characters LIKE
                ' treats as patterns, such as "_" or "[".
                If TypeOf spParam.Value Is String Then
                    alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alColumns.Count > 0 Then strSQL &= " WHERE " & Join(alColumns.ToArray, " AND ")
            Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSELECT.Parameters.AddRange(aspParams)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    Using dt As New clsDtPileReStrike
                        daSELECT.Fill(dt)
                        If dt.Rows.Count > 0 Then drReturn = CType(dt.Rows(0), clsDrPileReStrike)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

    ''' <summary>
    ''' Key lookup that filters on PileReStrikeID alone and returns the first matching row, or
    ''' Nothing when the key is absent.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileReStrikeID As System.Guid) As clsDrPileReStrike
        Dim drReturn As clsDrPileReStrike = Nothing
        Try
            Dim strSELECT As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"
            Using cmSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                ' AddWithValue infers the parameter type from the Guid, which maps to SQL Server's
                ' uniqueidentifier.
                cmSELECT.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    Using dt As New clsDtPileReStrike
                        daSELECT.Fill(dt)
                        If dt.Rows.Count > 0 Then drReturn = CType(dt.Rows(0), clsDrPileReStrike)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return drReturn
    End Function

    ' ------------------------------------------------------------------------------------------------
    ' PileReStrike.GetDataTable
    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPileReStrike
        ' Stays unassigned until the adapter fills it. Every path that reaches the Return has
        ' created it, because any failure leaves through a Throw.
        Dim dt As clsDtPileReStrike
        Try
            Dim strSELECT As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            Using cmSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    ' The table is created inside the Using blocks but is not itself disposed, so
                    ' it outlives the command and adapter and the caller owns it.
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns every row, ordered by the caller's sort text. The text is validated and rebuilt
    ''' before the command is created, so a bad term fails without any call to the server.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim strSELECT As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] ORDER BY " & BuildOrderByClause(strOrderBy)
            Using cmSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns every row that matches all the parameters, with the WHERE built as in the single-row
    ''' version. An empty result comes back as an empty table, not Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim alColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alColumns.Count > 0 Then strSQL &= " WHERE " & Join(alColumns.ToArray, " AND ")
            Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSELECT.Parameters.AddRange(aspParams)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim alColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alColumns.Count > 0 Then strSQL &= " WHERE " & Join(alColumns.ToArray, " AND ")
            ' WHERE must come before ORDER BY in the statement, so the sort clause is appended
            ' only after the filter has been added.
            strSQL &= " ORDER BY " & BuildOrderByClause(strOrderBy)
            Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSELECT.Parameters.AddRange(aspParams)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Table form of GetDataRowLike: it returns every matching row, using LIKE for string values
    ''' and "=" for all others.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim alColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alColumns.Count > 0 Then strSQL &= " WHERE " & Join(alColumns.ToArray, " AND ")
            Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSELECT.Parameters.AddRange(aspParams)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the validated sort of GetDataTableSort,
    ''' appending the ORDER BY after the WHERE.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim alColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alColumns.Count > 0 Then strSQL &= " WHERE " & Join(alColumns.ToArray, " AND ")
            strSQL &= " ORDER BY " & BuildOrderByClause(strOrderBy)
            Using cmSELECT As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSELECT.Parameters.AddRange(aspParams)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns a table rather than a row for the key lookup, so a miss gives an empty table instead
    ''' of Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileReStrikeID As System.Guid) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim strSELECT As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"
            Using cmSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                cmSELECT.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Applies the caller's sort to the key filter. The sort text is still validated here, so a bad
    ''' term throws even though only rows matching one key value are read.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileReStrikeID As System.Guid) As clsDtPileReStrike
        Dim dt As clsDtPileReStrike
        Try
            Dim strSELECT As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID ORDER BY " & BuildOrderByClause(strOrderBy)
            Using cmSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                cmSELECT.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dt = New clsDtPileReStrike
                    daSELECT.Fill(dt)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ' ------------------------------------------------------------------------------------------------
    ' PileReStrike.GetDataSet
    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim strSELECT As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            Using cmSELECT As New SqlCommand(strSELECT, scConnection, stTransaction)
                Using daSELECT As New SqlDataAdapter(cmSELECT)
                    dsDataSet = New clsDsPileReStrike
                    ' The table name "PileReStrike" chooses which table of the data set is filled.
                    ' If the data set has no table by that name, the adapter adds one.
                    daSELECT.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Lists exactly the columns in the SELECT lists above, in their stored casing.
    ''' BuildOrderByClause lets only names from this array into an ORDER BY, and it writes them as
    ''' they are spelled here.
    ''' </summary>
    Private Shared ReadOnly astrOrderByColumns() As String = {"PileReStrikeID", "PileNumber", "LocationID", "RigPlantNumber", "HammerDrop", "TotalDropCount", "ReStrikeMovement", "OperatorName", "OperationDate", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}

    ''' <summary>
    ''' Turns comma-separated sort text into an ORDER BY list. Example: "pilenumber desc,
    ''' [PileReStrike].[Zone]" gives "[PileNumber] DESC, [Zone]", because the first term matches
    ''' PileNumber with a direction and the second loses its prefix and brackets.
    ''' </summary>
    Private Shared Function BuildOrderByClause(ByVal strOrderBy As String) As String
        ' Only Nothing is refused here. An empty string passes this check but fails below, because
        ' splitting it gives one empty term.
        If strOrderBy Is Nothing Then Throw New ApplicationException("Sort order missing.")
        Dim alTerms As New List(Of String)
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Each term is split on spaces, tabs and line breaks with empty pieces dropped. So
            ' "Zone   DESC" gives two parts, and a blank term gives none.
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column followed by one direction. A three-part
            ' term such as "Zone DESC X" is refused, and so is the empty term left by a trailing
            ' comma.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort term: " & strTerm)
            Dim strColumn As String = astrParts(0)
            ' One table prefix, bracketed or not, is removed without regard to case, so
            ' "PileReStrike.Zone" and "[pilerestrike].Zone" both leave "Zone". Any other prefix
            ' stays in place and then fails the lookup.
            If strColumn.StartsWith("[PileReStrike].", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("[PileReStrike].".Length)
            ElseIf strColumn.StartsWith("PileReStrike.", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("PileReStrike.".Length)
            End If
            ' Brackets are stripped only when something lies between them. "[]" is left as it is
            ' and then finds no match.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
            Dim strName As String = strColumn
            ' Searches the allowed names without regard to case; Array.Find returns Nothing when
            ' no name matches.
            Dim strMatch As String = Array.Find(astrOrderByColumns, Function(s As String) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            ' The bracketed name is taken from the array, not from the caller's text, so "zone" is
            ' written as "[Zone]".
            Dim strTermSQL As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' The direction is compared without regard to case and then uppercased, so "desc"
                ' becomes "DESC". A term with no direction stays ascending, which is the SQL
                ' default.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strTermSQL &= " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            alTerms.Add(strTermSQL)
        Next
        ' The terms keep the caller's order, so the first term is the primary sort key and later
        ' terms only break ties.
        Return Join(alTerms.ToArray, ", ")
    End Function

End Class
