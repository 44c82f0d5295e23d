Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBRakeCorrection

#Region "FillDataTable Methods"

    ''' <summary>Retrieves rows from the table "RakeCorrection" ordered by the specified fields or expressions</summary>
    ''' <param name="strOrderBy">Comma-delimited list of fields or expressions to order by</param>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    ''' <remarks>
    ''' All rows in the table will be returned.
    ''' </remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtRakeCorrection

        ' Returns every row of the table, sorted by strOrderBy. An empty table gives a
        ' clsDtRakeCorrection with zero rows.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim strSQL As String
            ' strOrderBy is placed into the SQL as text, not as a parameter. It must be a valid
            ' ORDER BY list such as "PileNumber, RakeCorrection DESC". An empty value leaves a
            ' bare "ORDER BY", which the server rejects.
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection] " & _
                     "ORDER BY " & strOrderBy

            ' stTransaction may be Nothing. When given, it must belong to scConnection, or the
            ' command fails when executed.
            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpSelect As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    ' Fill opens scConnection if it is closed and closes it again afterwards. A
                    ' connection that is already open is left open.
                    adpSelect.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            ' This is caught ahead of the general handler so a thread abort passes on unchanged
            ' instead of being wrapped.
            Throw
        Catch ex As Exception
            ' Every other failure, including a failed open, bad SQL or a bad sort list, is
            ' rethrown as ApplicationException. The original error is kept as InnerException, so
            ' callers need to catch only one type.
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        ' This is reached only after a successful fill, so the result is never Nothing. No
        ' matching rows gives an empty table.
        Return dtRakeCorrection

    End Function

    ''' <summary>Retrieves a subset of rows from the table "RakeCorrection" (rows matching a where clause)</summary>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <param name="aspParams">List of SqlParameters to add to the SqlCommand's Parameters 
    ''' collection. Used in the WHERE clause to filter data. </param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        ' Each parameter becomes one equality test, and all tests are joined with AND. Calling
        ' with no parameters adds no WHERE clause and returns every row.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                ' The parameter name doubles as the column name, so it must start with '@'. The
                ' check runs before any SQL is built, so one bad name stops the whole query and no
                ' rows are read.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                ' Trim strips '@' from both ends of the name. For example "@PileNumber" becomes
                ' "[PileNumber] = @PileNumber", so the name must match the column exactly. A
                ' DBNull value compared with "=" matches no rows under the default ANSI_NULLS
                ' setting.
                asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)

            Next

            If asCriteria.Count > 0 Then
                ' For example, two parameters give " WHERE [PileNumber] = @PileNumber AND
                ' [RakeCorrection] = @RakeCorrection".
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects join this command's collection. A SqlParameter
                ' can belong to only one collection at a time, so a new call needs new parameter
                ' objects.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    adpSearch.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dtRakeCorrection

    End Function

    ''' <summary>Retrieves a subset of rows from the table "RakeCorrection" ordered by the specified fields or expressions 
    ''' (rows matching a where clause)</summary>
    ''' <param name="strOrderBy">Comma-delimited list of fields or expressions to order by</param>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <param name="aspParams">List of SqlParameters to add to the SqlCommand's Parameters 
    ''' collection. Used in the WHERE clause to filter data. </param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        ' This is the same filter as the unsorted overload, with strOrderBy appended after the
        ' WHERE clause.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)

            Next

            If asCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            ' ORDER BY must come after WHERE, so the sort text is added only once the criteria are
            ' in place. With no parameters, this sorts the whole table.
            strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    adpSearch.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dtRakeCorrection

    End Function

    ''' <summary>Retrieves a subset of rows from the table "RakeCorrection" (rows matching a where clause). 
    ''' String arguments are compared with LIKE, all other arguments with equality.</summary>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <param name="aspParams">List of SqlParameters to add to the SqlCommand's Parameters 
    ''' collection. Used in the WHERE clause to filter data. </param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        ' String values are matched by pattern and other values by equality. All conditions must
        ' hold, and no parameters means every row.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                ' Only values whose runtime type is String use LIKE, so the caller supplies any %
                ' or _ wildcards. A string without wildcards matches much like equality. Nothing,
                ' DBNull and every other type fall through to "=".
                If TypeOf sp.Value Is String Then
                    asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] LIKE " & sp.ParameterName)
                Else
                    asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)
                End If

            Next

            If asCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    adpSearch.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dtRakeCorrection

    End Function

    ''' <summary>Retrieves a subset of rows from the table "RakeCorrection" ordered by the specified fields or expressions 
    ''' (rows matching a where clause). String arguments are compared with LIKE, all other arguments with equality.</summary>
    ''' <param name="strOrderBy">Comma-delimited list of fields or expressions to order by</param>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <param name="aspParams">List of SqlParameters to add to the SqlCommand's Parameters 
    ''' collection. Used in the WHERE clause to filter data. </param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        ' This is the LIKE filter of GetDataTableLike followed by the caller's sort order.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                ' The LIKE or "=" choice is made for each parameter, so one call can mix pattern
                ' and exact conditions.
                If TypeOf sp.Value Is String Then
                    asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] LIKE " & sp.ParameterName)
                Else
                    asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)
                End If

            Next

            If asCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            ' The sort is appended after the criteria. A sort column need not be one of the
            ' filtered columns.
            strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    adpSearch.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dtRakeCorrection

    End Function

    ''' <overloads>Fills a strongly typed DataTable from the table "RakeCorrection" (the DataTable's rows reflect the corresponding row in the database)</overloads>
    ''' <summary>Retrieves a single row from the table "RakeCorrection" and fills a clsDtRakeCorrection or inheriting class with the data.</summary>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As System.Guid) As clsDtRakeCorrection

        ' Looks up rows by key, so an unknown id gives an empty table rather than an error.
        ' AddWithValue sends the Guid as uniqueidentifier.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection] " & _
                     "WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The name here must stay the same as the @RakeCorrectionID placeholder in the SQL
                ' above.
                cmdSelect.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                Using adpSelect As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    adpSelect.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dtRakeCorrection

    End Function

    ''' <summary>Retrieves a single row from the table "RakeCorrection" and fills a clsDtRakeCorrection or inheriting class with the data.</summary>
    ''' <param name="strOrderBy">Comma-delimited list of fields or expressions to order by</param>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDtRakeCorrection containing data</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As System.Guid) As clsDtRakeCorrection


        ' The sort order makes a difference only if more than one row shares the given id.
        Dim dtRakeCorrection As clsDtRakeCorrection

        Try

            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection] " & _
                     "WHERE [RakeCorrectionID] = @RakeCorrectionID" & _
                     " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The Guid is bound as a parameter, and only strOrderBy is joined into the SQL as
                ' text.
                cmdSelect.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                Using adpSelect As New SqlDataAdapter(cmdSelect)
                    dtRakeCorrection = New clsDtRakeCorrection
                    adpSelect.Fill(dtRakeCorrection)
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataTable: " & _
                "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dtRakeCorrection

    End Function

#End Region

#Region "GetDataSet Methods"

    ''' <overloads>Retrieves rows from the table "RakeCorrection" and fills a clsDsRakeCorrection object.</overloads>
    ''' <summary>Retrieves all rows from the table "RakeCorrection" and fills a clsDsRakeCorrection object.</summary>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDsRakeCorrection containing data</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsRakeCorrection

        ' Returns all rows inside a clsDsRakeCorrection rather than a bare table. An empty table
        ' still gives a dataset, never Nothing.
        Dim dsRakeCorrection As clsDsRakeCorrection

        Try

            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpSelect As New SqlDataAdapter(cmdSelect)
                    dsRakeCorrection = New clsDsRakeCorrection
                    ' The source table name decides which DataTable in the dataset receives the
                    ' rows. If clsDsRakeCorrection holds no table named "RakeCorrection", Fill
                    ' adds a plain one instead of using a typed table.
                    adpSelect.Fill(dsRakeCorrection, "RakeCorrection")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from this dataset group carry the GetDataSet prefix, with the original
            ' exception kept as InnerException.
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
                "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dsRakeCorrection

    End Function

    ''' <summary>Retrieves all rows from the table "RakeCorrection" ordered by the specified fields or expressions 
    ''' and fills a clsDsRakeCorrection object.</summary>
    ''' <param name="strOrderBy">Comma-delimited list of fields or expressions to order by</param>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDsRakeCorrection containing data</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsRakeCorrection

        ' Returns all rows in the dataset, in the order given by strOrderBy. The sort text follows
        ' the same rules as in GetDataTableSort.
        Dim dsRakeCorrection As clsDsRakeCorrection

        Try

            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]" & _
                     " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpSelect As New SqlDataAdapter(cmdSelect)
                    dsRakeCorrection = New clsDsRakeCorrection
                    adpSelect.Fill(dsRakeCorrection, "RakeCorrection")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
                "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dsRakeCorrection

    End Function

    ''' <summary>Retrieves a subset of rows from the table "RakeCorrection" (rows matching a where clause) 
    ''' and fills a clsDsRakeCorrection object.</summary>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDsRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        ' Uses the same AND-joined equality filter as GetDataTable, but fills the "RakeCorrection"
        ' table of a dataset.
        Dim dsRakeCorrection As clsDsRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)

            Next

            ' When no parameters are passed, the WHERE clause is omitted and the dataset receives
            ' every row.
            If asCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameter objects become owned by this command, so new ones are needed for a
                ' later call.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dsRakeCorrection = New clsDsRakeCorrection
                    adpSearch.Fill(dsRakeCorrection, "RakeCorrection")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dsRakeCorrection

    End Function

    ''' <summary>Retrieves a subset of rows from the table "RakeCorrection" ordered by the specified fields or expressions 
    ''' (rows matching a where clause) and fills a clsDsRakeCorrection object.</summary>
    ''' <param name="strOrderBy">Comma-delimited list of fields or expressions to order by</param>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <returns>clsDsRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        ' Uses the equality filter, then strOrderBy, and fills the dataset's "RakeCorrection"
        ' table.
        Dim dsRakeCorrection As clsDsRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)

            Next

            If asCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            ' Appended last, because ORDER BY must follow WHERE in the statement.
            strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dsRakeCorrection = New clsDsRakeCorrection
                    adpSearch.Fill(dsRakeCorrection, "RakeCorrection")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        Return dsRakeCorrection

    End Function

    ''' <summary>Retrieves rows from the table "RakeCorrection" and fills a clsDsRakeCorrection object 
    ''' with any matching rows. String arguments are compared with LIKE, all other arguments with equality.</summary>
    ''' <param name="scConnection">SqlConnection object to use for executing SQL commands</param>
    ''' <param name="stTransaction">SqlTransaction object to use for executing SQL commands</param>
    ''' <param name="aspParams">List of SqlParameters to add to the SqlCommand's Parameters 
    ''' collection. Used in the WHERE clause to filter data. </param>
    ''' <returns>clsDsRakeCorrection containing data</returns>
    ''' <remarks>
    ''' A subset of rows will be returned, filtered by the specified arguments. The parameter supplied 
    ''' may contain any SqlParameters to be passed to the query as search criteria.
    ''' </remarks>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        ' String values use LIKE and other values use "=", with all conditions joined by AND and
        ' the rows filled into the dataset.
        Dim dsRakeCorrection As clsDsRakeCorrection

        Try

            Dim asCriteria As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] " & _
                     "FROM [RakeCorrection]"

            Dim sp As SqlParameter

            For Each sp In aspParams

                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sp.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType, so a string held as Object still uses LIKE.
                If TypeOf sp.Value Is String Then
                    asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] LIKE " & sp.ParameterName)
                Else
                    asCriteria.Add("[" & sp.ParameterName.Trim("@".ToCharArray()) & "] = " & sp.ParameterName)
                End If

            Next

            If asCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(asCriteria.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)

                Using adpSearch As New SqlDataAdapter(cmdSelect)
                    dsRakeCorrection = New clsDsRakeCorrection
                    ' The rows go to the "RakeCorrection" table, the same target as the other
                    ' dataset methods, so all of them produce the same dataset layout.
                    adpSearch.Fill(dsRakeCorrection, "RakeCorrection")
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
                    "Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        ' This is reached only after a successful fill. On any failure, the ApplicationException
        ' above is thrown instead.
        Return dsRakeCorrection

    End Function

#End Region

End Class
