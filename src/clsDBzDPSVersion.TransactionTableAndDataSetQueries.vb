' Reads rows of the zDPSVersion table into the typed DataTable clsDtzDPSVersion or the typed
' DataSet clsDszDPSVersion, always on the caller's connection and transaction. The filtered
' overloads turn each SqlParameter's name into a column test and join the tests with AND; the Like
' overloads use LIKE for string values and = for everything else. The sort overloads append an
' ORDER BY only after CheckOrderByKnownColumns has accepted it against the astrSortColumns list.
' Every method rethrows ThreadAbortException as is and wraps any other failure in an
' ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzDPSVersion

    ''' <summary>
    ''' Lists the only column names that an ORDER BY may name. A column added to the SELECT lists
    ''' below cannot be sorted on until it is also added here.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns() As String = {"DPSVersionID", "DPSVersionName", "DatabaseVersion", "IsActive"}

    ''' <summary>
    ''' Checks a comma-separated sort expression term by term and returns it unchanged if every term
    ''' passes. Otherwise it throws at the first bad term, so nothing unchecked ever reaches the SQL
    ''' text.
    ''' </summary>
    Private Shared Function CheckOrderByKnownColumns(ByVal strOrderBy As String) As String
        ' Null or empty input comes back as is. The callers already skip blank text, so in
        ' practice this only guards direct use.
        If String.IsNullOrEmpty(strOrderBy) Then Return strOrderBy
        ' Example: "DPSVersionName DESC, [IsActive]" splits into "DPSVersionName DESC" and "
        ' [IsActive]", and both terms pass.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' RemoveEmptyEntries lets "IsActive   DESC" count as two words. An empty term, as in
            ' "IsActive,,DPSVersionID" or a trailing comma, yields zero words and is rejected by
            ' the next line.
            Dim astrWords() As String = strTerm.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus a direction. "IsActive DESC NULLS"
            ' has three words and fails.
            Dim blnValid As Boolean = astrWords.Length >= 1 AndAlso astrWords.Length <= 2
            If blnValid Then
                ' Strips the brackets so that "[IsActive]" is matched against the bare name
                ' IsActive. TrimStart and TrimEnd remove every leading "[" and every trailing "]".
                Dim strColumn As String = astrWords(0).TrimStart("["c).TrimEnd("]"c)
                ' The match ignores case, so "dpsversionname" is accepted.
                blnValid = astrSortColumns.Contains(strColumn, StringComparer.OrdinalIgnoreCase)
                If blnValid AndAlso astrWords.Length = 2 Then
                    ' The optional second word must be ASC or DESC in any case. Anything else,
                    ' such as "IsActive 1", fails.
                    blnValid = String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)
                End If
            End If
            If Not blnValid Then
                ' The message holds the whole expression, not only the failing term.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
        Next
        ' The caller's original text is returned, not a rebuilt one, so its brackets, casing and
        ' spacing go into the SQL exactly as typed.
        Return strOrderBy
    End Function

#Region "DataTable Methods"

    ''' <summary>
    ''' Returns the rows matching every parameter by equality, optionally sorted. Each parameter's
    ''' name, without its "@", doubles as the column it filters.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBzDPSVersion.clsDtzDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                ' The "@" prefix is required because the rest of the name becomes the column name,
                ' and the same name must match the placeholder in the SQL text.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: a parameter "@IsActive" yields "[IsActive] = @IsActive". Trim removes
                ' "@" from both ends of the name.
                lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With an empty ParamArray no WHERE is added, so every row of the table is returned.
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If
            ' CheckOrderByKnownColumns runs inside the Try, so a rejected sort expression comes back wrapped
            ' in the ApplicationException below.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)
            ' The command runs on the caller's connection and inside stTransaction. When the
            ' connection has a pending local transaction, SqlCommand requires that transaction to
            ' be passed here.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' Adds the caller's own SqlParameter objects to this command rather than copies,
                ' so they must not already belong to another command's parameter collection.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dtReturn As New clsDBzDPSVersion.clsDtzDPSVersion
                    ' Fill opens the connection if it is closed and closes it again afterwards; a
                    ' connection that is already open is left open.
                    daTemp.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown on its own so that a thread abort is not hidden inside the
            ' ApplicationException below.
            Throw
        Catch ex As Exception
            ' Also catches the ApplicationException thrown for a bad parameter name, so that error
            ' arrives wrapped a second time with the same prefix.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the equality overloads, except that string-valued parameters are matched with
    ''' LIKE. Wildcards such as "%" must be in the value the caller supplies.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBzDPSVersion.clsDtzDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: "@DPSVersionName" with the value "5.%" gives "[DPSVersionName] LIKE
                ' @DPSVersionName" and matches every name starting with "5.". A string with no
                ' wildcard matches only that exact text.
                If TypeOf spParam.Value Is String Then
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, Booleans and a Nothing value (TypeOf Nothing Is String is False)
                    ' all use an equality test.
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If
            ' Uses the same connection and transaction rules as GetDataTableSort.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dtReturn As New clsDBzDPSVersion.clsDtzDPSVersion
                    ' No matching row leaves the returned table empty rather than Nothing.
                    daTemp.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE/equality filtering of GetDataTableLike with the checked ORDER BY of
    ''' GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBzDPSVersion.clsDtzDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice between LIKE and = is made per parameter by its runtime value, so one
                ' call can mix pattern and exact tests.
                If TypeOf spParam.Value Is String Then
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If
            ' ORDER BY is appended after WHERE so the statement stays valid. A whitespace-only
            ' sort string is skipped and never reaches the check.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dtReturn As New clsDBzDPSVersion.clsDtzDPSVersion
                    daTemp.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A rejected sort expression arrives here and is wrapped like a database error.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetches the rows whose DPSVersionID equals the given value, with no other filter.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Integer) As clsDBzDPSVersion.clsDtzDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL int type from the Integer argument.
                cmdToExecute.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dtReturn As New clsDBzDPSVersion.clsDtzDPSVersion
                    ' If no row has this ID, the typed table is returned with zero rows.
                    daTemp.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same ID lookup as GetDataTable, with an optional checked ORDER BY appended after the WHERE
    ''' clause.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Integer) As clsDBzDPSVersion.clsDtzDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"
            ' A blank or Nothing sort string leaves the query unsorted.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dtReturn As New clsDBzDPSVersion.clsDtzDPSVersion
                    daTemp.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Shares its message prefix with the other DataTable overloads.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet Methods"

    ''' <summary>
    ''' Loads the whole table, unfiltered and unsorted, into a new typed DataSet.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    ' Naming the source table "zDPSVersion" makes Fill put the rows into the
                    ' DataSet's table of that name instead of a default "Table".
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole-table load into the typed DataSet, optionally ordered by a checked sort expression.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDszDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            ' A bad sort expression throws inside the Try and is wrapped by the catch below.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    ' The rows land in the typed DataSet's zDPSVersion table, just as in
                    ' GetDataSet.
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of the equality-filtered query. Parameter names map to columns as in the
    ''' DataTable overloads.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: "@DPSVersionID" and "@IsActive" combine into "WHERE [DPSVersionID] =
                ' @DPSVersionID AND [IsActive] = @IsActive".
                lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' An empty ParamArray means no WHERE, which gives the same result as GetDataSet
            ' without parameters.
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's parameter objects are attached here so that the placeholders in the
                ' WHERE text resolve.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet load with an optional checked ORDER BY.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If
            ' Sorting is added only after all filters, so its validation error can come only after
            ' the parameter-name checks have passed.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)

            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    ' Rows go into the zDPSVersion table of the new typed DataSet.
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike. String values become LIKE patterns, and other
    ''' values use equality.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Wildcards come only from the value, so "5.%" is a prefix match while "5.0"
                ' matches that name exactly.
                If TypeOf spParam.Value Is String Then
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    ' Fill goes through the command built above and so picks up the caller's
                    ' transaction.
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters the DataSet load by LIKE or equality for each parameter, then sorts by a checked
    ''' expression.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion
        Try
            Dim lststrAnd As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values are matched with LIKE.
                If TypeOf spParam.Value Is String Then
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lststrAnd.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lststrAnd.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lststrAnd.ToArray, " AND ")
            End If
            ' Whitespace-only sort text is ignored, and the query runs unsorted.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL = strSQL & " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)

            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    ' The result holds zero rows when nothing matches.
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads the rows with the given DPSVersionID into a new typed DataSet.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Integer) As clsDszDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' The ID is always sent as a parameter, never concatenated into the SQL text.
                cmdToExecute.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Runs the same ID query as GetDataSet(connection, transaction, ID) and returns the same typed
    ''' DataSet. Only its error message prefix differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Integer) As clsDszDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using daTemp As New SqlDataAdapter(cmdToExecute)
                    Dim dsReturn As New clsDszDPSVersion
                    ' An unknown ID gives a DataSet whose zDPSVersion table is empty; no exception
                    ' is thrown.
                    daTemp.Fill(dsReturn, "zDPSVersion")
                    Return dsReturn
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The GetRecord prefix marks a failure as coming from this method rather than from the
            ' GetDataSet overloads.
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

End Class
