' Reads the UserPrivilages table into typed table, data set and row objects, with one shared
' function per query shape. Each function builds a SELECT of the same five columns and binds the
' caller's values as SqlParameter objects. A SqlDataAdapter then fills a new result object over
' the connection the caller passes in, and GetDataRow also uses the caller's transaction. Filtered
' variants turn each parameter name into a column test joined with AND. Sort variants add an ORDER
' BY term that CheckOrderBy checks first. Any failure inside a Try, other than a thread abort,
' reaches the caller as an ApplicationException that names the function and table and keeps the
' original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBUserPrivilages

#Region "Methods: Select"

    ''' <summary>
    ''' Returns a typed table holding the rows whose key equals the given Guid, or an empty table
    ''' when none match. Fill loads the table object directly, so unlike the data set functions no
    ''' source table name is passed.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
ByVal guidUserPrivilagesID As Guid) As clsDtUserPrivilages

        Try
            ' The SQL text is fixed and the key travels only as a parameter, so the statement text
            ' is the same for every key value.
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the key is sent as a
                ' uniqueidentifier value and is never spliced into the text.
                scmdSelect.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dtDataTable As New clsDtUserPrivilages
                    ' Fill opens a closed connection and closes it again when done, but leaves an
                    ' already open connection open. The caller therefore decides the connection's
                    ' lifetime.
                    sdaDataAdapter.Fill(dtDataTable)

                    Return dtDataTable
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' This clause is tried before the general one below, so a thread abort leaves as
            ' itself instead of being wrapped in an ApplicationException.
            Throw

        Catch exError As Exception
            ' Every other failure is wrapped with the function and table names in the message, and
            ' the original is kept as InnerException for the caller to inspect.
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' This is the same key lookup as GetDataTable plus an ORDER BY term. CheckOrderBy runs inside
    ''' the Try, so a rejected sort term reaches the caller wrapped in an ApplicationException, not
    ''' as a bare ArgumentException.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
            ByVal guidUserPrivilagesID As Guid) As clsDtUserPrivilages

        Try
            ' For example, strOrderBy "[CreateDate] DESC" ends the statement with "ORDER BY
            ' [CreateDate] DESC". Nothing or a blank string ends it with "ORDER BY (SELECT NULL)".
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID ORDER BY " & _
            CheckOrderBy(strOrderBy)

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dtDataTable As New clsDtUserPrivilages
                    sdaDataAdapter.Fill(dtDataTable)

                    Return dtDataTable
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row of the table in a new typed data set, with no filter and no ordering.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsUserPrivilages

        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"

            Using scmdSelect As New SqlCommand(strSQL, scConnection)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    ' Because a source table name is passed, the rows land in the data set's table
                    ' named UserPrivilages. The adapter creates that table if the data set has
                    ' none by that name.
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows like the parameterless GetDataSet, but sorted by the vetted order term.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsUserPrivilages

        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages] ORDER BY " & CheckOrderBy(strOrderBy)

            Using scmdSelect As New SqlCommand(strSQL, scConnection)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Builds an equality filter from the parameters themselves, so each parameter name must match
    ''' a column name. An empty ParamArray gives the same result as the unfiltered GetDataSet.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
            ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages

        Try
            ' Collects one "[column] = @name" test per parameter, and these are joined with AND
            ' once the loop ends.
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                ' The name serves as both the SQL placeholder and, once stripped, the column name,
                ' so it must start with '@'. The exception thrown here is caught by the general
                ' handler below and reaches the caller wrapped a second time.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' For example, "@RoleID" gives "[RoleID] = @RoleID". Trim removes '@' from both
                ' ends of the name, and the rest of the name is used as it stands.
                alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    spParam.ParameterName)
            Next                                         'each spParam
            ' With two parameters "@UserID" and "@RoleID" the clause becomes "WHERE [UserID] =
            ' @UserID AND [RoleID] = @RoleID". With none, no WHERE is added and all rows return.
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' The parameters are attached only after the text is complete. Their names are
                ' exactly the placeholders written into the criteria, so every placeholder has a
                ' value.
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Combines the equality filter of the ParamArray GetDataSet with a sort term, and rejects
    ''' invalid names or sort characters before the command is built.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
            ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages

        Try
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    spParam.ParameterName)
            Next                                         'each spParam
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' The ORDER BY is appended after the WHERE clause because SQL requires that order. An
            ' empty sort term still yields a valid clause through "(SELECT NULL)".
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Like the ParamArray GetDataSet, except that string values are matched with LIKE. This lets a
    ''' caller search by pattern while non-string values still match exactly.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
            ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages

        Try
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                ' A String value produces a LIKE test, so '%' and '_' inside the value act as
                ' wildcards. For example, a value "Adm%" matches any column value beginning with
                ' "Adm".
                If TypeOf spParam.Value Is String Then
                    alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & spParam.ParameterName)

                Else
                    ' Values that are not strings, including a Value of Nothing, Guids and dates,
                    ' fall back to an equality test.
                    alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)

                End If

            Next                                         'each spParam
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Applies the mixed LIKE and equality filter of GetDataSetLike, then appends the vetted ORDER
    ''' BY term after the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
            ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages

        Try
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                ' The same String test as in GetDataSetLike decides between LIKE and equality for
                ' each parameter independently. Mixed criteria such as one pattern and one Guid
                ' can therefore share one query.
                If TypeOf spParam.Value Is String Then
                    alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & spParam.ParameterName)

                Else
                    alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)

                End If

            Next                                         'each spParam
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Fills a typed data set instead of a typed table with the rows matching the key. The query is
    ''' identical to the one in GetDataTable.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
            ByVal guidUserPrivilagesID As Guid) As clsDsUserPrivilages

        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' This is the data set form of GetDataTableSort: a key filter followed by the vetted ORDER BY
    ''' term.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
            ByVal guidUserPrivilagesID As Guid) As clsDsUserPrivilages

        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID ORDER BY " & _
            CheckOrderBy(strOrderBy)

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same key query as the Guid overload of GetDataSet. The result is a data set whose
    ''' UserPrivilages table holds whatever rows match, possibly none.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
        ByVal guidUserPrivilagesID As Guid) As clsDsUserPrivilages

        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same equality filter as the ParamArray GetDataSet, with the same '@' rule and the
    ''' same all-rows result when no parameters are given.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
            ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages

        Try
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                    spParam.ParameterName)
            Next                                         'each spParam
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

    End Function

    ''' <summary>
    ''' Runs the same split as GetDataSetLike: String values match by LIKE pattern, and other values
    ''' match by equality.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
            ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages

        Try
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & spParam.ParameterName)

                Else
                    alCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & _
                        spParam.ParameterName)

                End If

            Next                                         'each spParam
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                scmdSelect.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Dim dsDataSet As New clsDsUserPrivilages
                    sdaDataAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table """ & _
                    "UserPrivilages" & _
                    """: " & exError.Message, exError)

        End Try

    End Function

#End Region

#Region "Methods: Select Single Record"

    ''' <summary>
    ''' Returns the first row of the whole table, read with no filter and no ordering inside the
    ''' caller's transaction. It returns Nothing when the table is empty.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As clsDrUserPrivilages
        ' Declared outside the Try so the single Return below can hand back either a found row or
        ' Nothing.
        Dim drDataRow As clsDrUserPrivilages = Nothing

        Try
            Dim strSQL As String = _
                "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] " & _
                "FROM [UserPrivilages]"

            ' Passing the transaction enlists the command in it. SqlClient refuses to run a
            ' command on a connection with a pending local transaction unless the command carries
            ' it, and the read also sees that transaction's uncommitted changes.
            Using scmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaDataAdapter As New SqlDataAdapter(scmdSelect)
                    Using dtDataTable As New clsDtUserPrivilages
                        sdaDataAdapter.Fill(dtDataTable)
                        ' Only the first filled row is kept. Since the query has no ORDER BY, the
                        ' server decides which row comes first.
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = dtDataTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table """ & _
                  "UserPrivilages" & _
                  """: " & exError.Message, exError)

        End Try

        ' This Return sits after the Try so that both the empty-table path and the found-row path
        ' leave through it.
        Return drDataRow
    End Function

#End Region

#Region "Methods: Private"

    ''' <summary>
    ''' Checks a caller's sort term before it is concatenated into SQL text, because ORDER BY
    ''' columns cannot be sent as parameters. Only letters, digits, underscore, square brackets,
    ''' space, comma and period are allowed. For example, "[RoleID], [CreateDate] DESC" passes,
    ''' while "RoleID; x" fails at ';' and "RoleID--" fails at '-'.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Nothing, an empty or a blank string gives a neutral sort term, without the character
        ' check, so the rows come back unsorted.
        If String.IsNullOrEmpty(strOrderBy) OrElse strOrderBy.Trim().Length = 0 Then Return "(SELECT NULL)"

        ' Every character is checked, including spaces inside the term. The column names are not
        ' compared with the table, so an unknown column passes here and only fails later when Fill
        ' runs.
        For Each chChar As Char In strOrderBy
            If Not (Char.IsLetterOrDigit(chChar) OrElse "_[] ,.".IndexOf(chChar) >= 0) Then
                Throw New ArgumentException("Invalid character in sort expression: " & strOrderBy)
            End If
        Next                                             'each chChar

        ' The term is returned exactly as passed, including any leading or trailing spaces. The
        ' callers append it directly after "ORDER BY ".
        Return strOrderBy
    End Function

#End Region

End Class
