' Reads rows of the PipeExtension table into the typed table clsDtPipeExtension and its row type
' clsDrPipeExtension, returning either one first row or a whole table. Every query starts from the
' same twelve-column SELECT. Criteria arrive as SqlParameter objects whose names, minus the
' leading '@', double as column names, so one parameter both builds a WHERE term and supplies its
' value. The Like variants compare String-valued parameters with LIKE instead of equality, and the
' Sort variants append an ORDER BY list that must first pass ValidatePipeExtensionOrderBy. Each
' call opens its own connection from g_strConnectionString and disposes what it created before
' returning. Any failure other than a thread abort reaches the caller as an ApplicationException
' that carries the original exception as its inner exception.
Partial Friend NotInheritable Class clsDBPipeExtension

#Region "SELECT Method(s)"

    ' *******************************************************************
    ' * Method: _GetDataRow
    ' * Purpose: Retrieve first record from Database Table
    ' * Parameters:
    ' * Returns: clsDrPipeExtension (null if no record found)
    ' *******************************************************************
    Public Overloads Shared Function GetDataRow() As clsDrPipeExtension
        ' The return value is set to Nothing first, so an empty result falls through untouched and
        ' only a non-empty fill replaces it.
        GetDataRow = Nothing

        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter
        Dim dtNew As clsDtPipeExtension

        ' The SQL build and all database work sit inside this Try, so any failure in them reaches
        ' the wrapping Catch at the end.
        Try
            ' There is no WHERE clause, so every row is fetched and only the first is kept. With
            ' no ORDER BY either, which row counts as first depends on the order the server
            ' returns.
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"
            ' A new connection is made per call. The nested Try/Finally blocks below release the
            ' table, adapter, command and connection in the reverse of the order they were
            ' created, even when Fill throws.
            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        dtNew = New clsDtPipeExtension
                        Try
                            ' Fill runs the command and loads every returned row into the typed
                            ' table. The row type is then obtained by casting the table's first
                            ' row.
                            adDb.Fill(dtNew)
                            If (dtNew.Rows.Count > 0) Then
                                GetDataRow = CType(dtNew.Rows(0), clsDrPipeExtension)
                            End If
                        Finally
                            ' The table is a local working buffer. It is disposed on every path,
                            ' whether Fill succeeded or not.
                            If Not (dtNew Is Nothing) Then dtNew.Dispose()
                        End Try
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                ' This closes the connection on the success path. If anything above throws, the
                ' outer Finally's Dispose closes it instead.
                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any other failure, such as a connection error, an SQL error or a failed cast, is
            ' wrapped with the method name and the original message. The original exception is
            ' kept as InnerException.
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataRow (Overload 1 of 3)
    ' * Purpose: Retrieve first record from Database Table with Parameters
    ' * Parameters: aspParams - Array of SQL Parameters
    ' * Returns: clsDrPipeExtension (null if no record found)
    ' *******************************************************************
    Public Overloads Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPipeExtension
        ' Nothing comes back when the criteria match no row. It also comes back when the table is
        ' empty and no parameters were given.
        GetDataRow = Nothing

        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter
        Dim dtNew As clsDtPipeExtension

        Try
            ' prepare the WHERE clause
            aList = New List(Of String)

            ' This is the base SELECT. The WHERE clause is appended to it only after every
            ' parameter name has passed the check below.
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"

            ' Each parameter becomes one equality term named after itself. For example, a
            ' parameter named "@PileNumber" yields "[PileNumber] = @PileNumber". The name must
            ' therefore be an actual column of PipeExtension, or the server rejects the query.
            For Each spParam In aspParams
                ' Names lacking the leading '@' are rejected before any connection is opened. The
                ' exception thrown here is caught by the Catch below and reaches the caller
                ' wrapped in a second ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name to form the bracketed column. The
                ' untrimmed name stays as the placeholder that the command binds.
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Terms are joined with AND, so a row must satisfy every criterion. For example,
            ' "@PipeNumber" and "@LocationID" give "WHERE [PipeNumber] = @PipeNumber AND
            ' [LocationID] = @LocationID". With no parameters the WHERE clause is omitted and the
            ' first row of the whole table is returned.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    ' The caller's own parameter objects are attached after the text is built, so
                    ' each placeholder is bound to the value the caller set. Values never become
                    ' part of the SQL string.
                    cmDb.Parameters.AddRange(aspParams)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        dtNew = New clsDtPipeExtension
                        Try
                            adDb.Fill(dtNew)
                            If (dtNew.Rows.Count > 0) Then
                                ' Only the first matching row is kept, even when several rows
                                ' satisfy the criteria.
                                GetDataRow = CType(dtNew.Rows(0), clsDrPipeExtension)
                            End If
                        Finally
                            If Not (dtNew Is Nothing) Then dtNew.Dispose()
                        End Try
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataRowLike (Overload 2 of 3)
    ' * Purpose: Retrieve first record from Database Table with Parameters
    ' * Parameters: aspParams - Array of SQL Parameters
    ' * Returns: clsDrPipeExtension (null if no record found)
    ' *
    ' * Remarks: This method is the same as the GetDataRow()
    ' * except that this one allows you to use the like operator.
    ' *******************************************************************
    Public Overloads Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPipeExtension
        ' Nothing comes back when no row matches the pattern or equality terms.
        GetDataRowLike = Nothing

        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter
        Dim dtNew As clsDtPipeExtension

        Try
            ' prepare the WHERE clause
            aList = New List(Of String)

            ' This is the same twelve-column SELECT as GetDataRow. Only the operator chosen per
            ' parameter differs.
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"

            ' Parameters are checked and turned into WHERE terms in the order given. A name
            ' without '@' stops the whole call before the connection is opened.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The operator depends on the runtime type of Value, so the caller writes any
                ' wildcards into the value itself. For example, Value "P-12%" on "@PipeNumber"
                ' gives "[PipeNumber] LIKE @PipeNumber" and matches pipe numbers starting with
                ' "P-12". Any other type, such as an Integer, a Guid or DBNull.Value, takes the
                ' equality branch.
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Terms are AND-joined as in GetDataRow. An empty parameter list reads the whole table
            ' and keeps its first row.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    ' The same parameter objects are bound here, so a String value reaches the
                    ' server as the pattern. The '%', '_' and '[' characters in it act as LIKE
                    ' pattern characters.
                    cmDb.Parameters.AddRange(aspParams)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        dtNew = New clsDtPipeExtension
                        Try
                            adDb.Fill(dtNew)
                            If (dtNew.Rows.Count > 0) Then
                                ' Only the first row of the matches is returned. Without ORDER BY,
                                ' which one that is depends on the server's order.
                                GetDataRowLike = CType(dtNew.Rows(0), clsDrPipeExtension)
                            End If
                        Finally
                            If Not (dtNew Is Nothing) Then dtNew.Dispose()
                        End Try
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataRow (Overload 3 of 3)
    ' * Purpose: Retrieve individual record from Database Table)
    ' * Parameters: guidPipeExtensionID - Global.System.Guid of PipeExtensionID
    ' * Returns: clsDrPipeExtension (null if no record found)
    ' *******************************************************************
    Public Overloads Shared Function GetDataRow(ByVal guidPipeExtensionID As Global.System.Guid) As clsDrPipeExtension
        ' Nothing signals that no row has this PipeExtensionID.
        GetDataRow = Nothing

        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter
        Dim dtNew As clsDtPipeExtension

        Try
            ' The key is looked up through a WHERE clause fixed in the text. Only its value is
            ' supplied, through @PipeExtensionID.
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"
            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    ' AddWithValue infers the parameter's SQL type from the Guid argument, so the
                    ' key is compared as a uniqueidentifier rather than as text.
                    cmDb.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        dtNew = New clsDtPipeExtension
                        Try
                            adDb.Fill(dtNew)
                            ' Rows(0) is taken without checking whether more than one row shares
                            ' the ID.
                            If (dtNew.Rows.Count > 0) Then
                                GetDataRow = CType(dtNew.Rows(0), clsDrPipeExtension)
                            End If
                        Finally
                            If Not (dtNew Is Nothing) Then dtNew.Dispose()
                        End Try
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTable
    ' * Purpose: Retrieve all records in Database Table
    ' * Parameters:
    ' * Returns: clsDtPipeExtension
    ' *******************************************************************
    Public Overloads Shared Function GetDataTable() As clsDtPipeExtension
        ' This returns every row of PipeExtension. Unlike the row methods, it hands the filled
        ' table to the caller, so the table is not disposed here and the caller owns it.
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter


        Try
            ' There is no WHERE or ORDER BY, so the row order is whatever the server returns.
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"
            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        ' The return value is created just before Fill. If Fill throws, the Catch
                        ' below turns that into an exception, so no partly filled table is
                        ' returned. When there are no rows, the caller gets an empty table, not
                        ' Nothing.
                        GetDataTable = New clsDtPipeExtension
                        adDb.Fill(GetDataTable)

                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTableSort
    ' * Purpose: Retrieve all records in Database Table sorted by a field
    ' * Parameters: strOrderBy, the field to be sorted by
    ' * Returns: clsDtPipeExtension
    ' *******************************************************************
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPipeExtension
        ' This returns every row, optionally ordered by a caller-supplied list that is checked
        ' against the table's columns.
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter

        Try
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"
            ' The sort text is inserted into the SQL as written, so it first goes through
            ' ValidatePipeExtensionOrderBy. Null, empty or all-blank text skips ORDER BY entirely.
            ' For example, "Length DESC" yields "... FROM [PipeExtension] ORDER BY Length DESC".
            ' "Length;" throws before the connection opens, and that exception is wrapped by the
            ' Catch below.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatePipeExtensionOrderBy(strOrderBy)

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        ' The filled table goes to the caller, so only the adapter, command and
                        ' connection are disposed.
                        GetDataTableSort = New clsDtPipeExtension
                        adDb.Fill(GetDataTableSort)
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTable (Overload 1 of 8)
    ' * Purpose: Retrieve records from Database Table based on
    ' * a set of criteria.
    ' * Parameters: aspParams - Array of SQL Parameters
    ' * 1) the field to compare
    ' * 2) the value compare to
    ' * Returns: clsDtPipeExtension
    ' *******************************************************************
    Public Overloads Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPipeExtension
        ' This returns all rows matching every parameter by equality. With no parameters it
        ' returns the whole table.
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter

        Try
            ' * prepare WHERE clause parameters
            aList = New List(Of String)
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"

            ' The name check and term building are the same as in GetDataRow(ParamArray). Any bad
            ' name aborts the query before the connection opens.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' A single parameter "@PipeRecordID" yields "WHERE [PipeRecordID] = @PipeRecordID".
            ' Each further parameter adds an AND term.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    ' The placeholders written above are these objects' own names, so every
                    ' placeholder in the text has a bound value.
                    cmDb.Parameters.AddRange(aspParams)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        ' When nothing matches, the caller receives an empty table, not Nothing.
                        GetDataTable = New clsDtPipeExtension
                        adDb.Fill(GetDataTable)
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTableSort (Overload 2 of 8)
    ' * Purpose: Retrieve selected records from Database Table
    ' * Parameters: strOrderBy, the field to be sorted by
    ' * aspParams - Array of SQL Parameters
    ' * 1) the field to compare
    ' * 2) the value compare to
    ' * Returns: clsDtPipeExtension
    ' *******************************************************************
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPipeExtension
        ' This combines the equality filter of GetDataTable(ParamArray) with the validated ORDER
        ' BY of GetDataTableSort(String).
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter

        Try
            ' prepare the WHERE clause
            aList = New List(Of String)
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"

            ' Each parameter adds an equality term after its name has been checked for the leading
            ' '@'.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            ' ORDER BY is appended after WHERE because SQL requires that order. For example,
            ' strOrderBy "PipeNumber" with "@LocationID" gives "... WHERE [LocationID] =
            ' @LocationID ORDER BY PipeNumber". A blank sort list leaves the query unordered.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatePipeExtensionOrderBy(strOrderBy)

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    ' Values are bound only after the full text, including ORDER BY, is built.
                    cmDb.Parameters.AddRange(aspParams)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        GetDataTableSort = New clsDtPipeExtension
                        adDb.Fill(GetDataTableSort)
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTableLike (Overload 3 of 8)
    ' * Purpose: Retrieve selected records from Database Table
    ' * Parameters: aspParams - Array of SQL Parameters
    ' * 1) the field to compare
    ' * 2) the value compare to
    ' * Returns: clsDtPipeExtension
    ' *
    ' * Remarks: This method is the same as the GetDataTable()
    ' * except that this one allows you to use the like operator.
    ' *******************************************************************
    Public Overloads Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPipeExtension
        ' This returns all rows matching every parameter, using LIKE for String values and
        ' equality for all others. With no parameters it returns the whole table.
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter

        Try
            ' * prepare WHERE clause parameters
            aList = New List(Of String)
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice rests on the value's runtime type, not on the parameter's SqlDbType.
                ' For example, "@OperatorName" with Value "Sm%" becomes "[OperatorName] LIKE
                ' @OperatorName". "@LocationID" with an Integer value becomes "[LocationID] =
                ' @LocationID".
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Mixed LIKE and equality terms are joined with AND, so each one must hold.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    cmDb.Parameters.AddRange(aspParams)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        ' The caller owns the returned table. An empty table means no row matched.
                        GetDataTableLike = New clsDtPipeExtension
                        adDb.Fill(GetDataTableLike)
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTableLikeSort (Overload 4 of 8)
    ' * Purpose: Retrieve selected records from Database Table
    ' * Parameters: strOrderBy, the field to be sorted by
    ' * aspParams - Array of SQL Parameters
    ' * 1) the field to compare
    ' * 2) the value compare to
    ' * Returns: clsDtPipeExtension
    ' *
    ' * Remarks: This method is the same as the GetDataTableSort()
    ' * except that this one allows you to use the like operator.
    ' *******************************************************************
    Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPipeExtension
        ' This applies the LIKE filter of GetDataTableLike plus the validated ORDER BY. When both
        ' parts are empty, it reduces to a full-table read.
        Dim aList As List(Of String)
        Dim spParam As SqlClient.SqlParameter
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter

        Try
            ' prepare the WHERE clause
            aList = New List(Of String)
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The operator is chosen per parameter in the same way as in GetDataTableLike:
                ' LIKE for a String value, equality otherwise.
                If TypeOf spParam.Value Is String Then
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            ' The sort list is validated like in the other Sort methods. A rejected list aborts
            ' the call before the connection opens and is reported through the wrapping Catch.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidatePipeExtensionOrderBy(strOrderBy)

            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    cmDb.Parameters.AddRange(aspParams)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        ' The table is created only after the connection, command and adapter
                        ' exist, and it is returned filled.
                        GetDataTableLikeSort = New clsDtPipeExtension
                        adDb.Fill(GetDataTableLikeSort)
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: _GetDataTable (Overload 5 of 8)
    ' * Purpose: Retrieve record from Database Table
    ' * Parameters: guidPipeExtensionID - Global.System.Guid of PipeExtensionID
    ' * Returns: clsDtPipeExtension
    ' *******************************************************************
    Public Overloads Shared Function GetDataTable(ByVal guidPipeExtensionID As Global.System.Guid) As clsDtPipeExtension
        ' This returns a table holding the rows whose PipeExtensionID equals the argument. The
        ' table is empty when the ID is absent. GetDataRow(Guid) is the row-returning counterpart.
        Dim strSQL As String
        Dim cnDb As SqlClient.SqlConnection
        Dim cmDb As SqlClient.SqlCommand
        Dim adDb As SqlClient.SqlDataAdapter

        Try
            strSQL = "SELECT [PipeExtensionID]" & _
                ", [PipeRecordID]" & _
                ", [PileNumber]" & _
                ", [PipeNumber]" & _
                ", [LocationID]" & _
                ", [Length]" & _
                ", [Signature]" & _
                ", [CreatedDate]" & _
                ", [ModifiedDate]" & _
                ", [LengthTrimmedForWeldPrep]" & _
                ", [OperatorName]" & _
                ", [FirstPipeNumber] " & _
                "FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"
            cnDb = New SqlClient.SqlConnection(g_strConnectionString)
            Try
                cnDb.Open()

                cmDb = New SqlClient.SqlCommand(strSQL, cnDb)
                Try
                    ' The key travels as a typed parameter rather than as text, matching the
                    ' @PipeExtensionID placeholder fixed in the SELECT.
                    cmDb.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                    adDb = New SqlClient.SqlDataAdapter(cmDb)
                    Try
                        GetDataTable = New clsDtPipeExtension
                        adDb.Fill(GetDataTable)
                    Finally
                        If Not (adDb Is Nothing) Then adDb.Dispose()
                    End Try
                Finally
                    If Not (cmDb Is Nothing) Then cmDb.Dispose()
                End Try

                cnDb.Close()
            Finally
                If Not (cnDb Is Nothing) Then cnDb.Dispose()
            End Try
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try
    End Function

    ' *******************************************************************
    ' * Method: ValidatePipeExtensionOrderBy
    ' * Purpose: Allow only known columns, each optionally followed by
    ' * ASC or DESC, in an ORDER BY list
    ' * Parameters: strOrderBy, the sort list
    ' * Returns: the sort list unchanged
    ' *******************************************************************
    Private Shared Function ValidatePipeExtensionOrderBy(ByVal strOrderBy As String) As String
        ' The allowed names are exactly the twelve columns selected by every query in this region.
        ' Sorting is therefore possible on any returned column and on nothing else.
        Dim astrColumns() As String = {"PipeExtensionID", "PipeRecordID", "PileNumber", "PipeNumber", _
            "LocationID", "Length", "Signature", "CreatedDate", "ModifiedDate", _
            "LengthTrimmedForWeldPrep", "OperatorName", "FirstPipeNumber"}
        Dim strItem As String
        Dim astrWords() As String
        Dim strColumn As String

        ' Null or blank text is returned as it is. The Sort methods here only call this after
        ' their own non-blank check.
        If String.IsNullOrEmpty(strOrderBy) OrElse strOrderBy.Trim().Length = 0 Then Return strOrderBy

        ' Each comma-separated item is checked on its own, and any failing item rejects the whole
        ' list. An empty item, as in "Length,", splits into no words and fails the count check.
        For Each strItem In strOrderBy.Split(","c)
            ' Spaces and tabs both separate words, and runs of them collapse because empty entries
            ' are dropped. For example, "  Length   DESC " gives the two words "Length" and
            ' "DESC".
            astrWords = strItem.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' An item must be a column alone or a column plus one direction word. Three words,
            ' such as "Length DESC X", are rejected.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' Square brackets are stripped only for the comparison, so "[Length]" and "Length"
            ' both match. The column test ignores letter case.
            strColumn = astrWords(0).Trim("["c, "]"c)
            ' The whole first word must equal a column name, so text such as "Length;", "Length+1"
            ' or "(Length)" fails here.
            If Not astrColumns.Any(Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' The optional second word must be ASC or DESC, in any letter case.
            If astrWords.Length = 2 AndAlso _
                    Not String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) AndAlso _
                    Not String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The original text is returned rather than a rebuilt list, so the caller's spacing,
        ' brackets and case reach the SQL unchanged. The loop only decides pass or fail.
        Return strOrderBy
    End Function

#End Region


End Class
