Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Friend NotInheritable Class clsDBmWelder

#Region "Select Queries"

    ''' <summary>
    ''' Get a dataset for a given table row
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidWelderID As Guid) As clsDsmWelder

        ' There is no transaction argument, so the command carries none, and SqlClient refuses
        ' to run it on a connection with a pending local transaction. Fill opens a closed
        ' connection and closes it again afterwards, and leaves an already open one open.
        Try
            'Query
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder] " & _
                "WHERE [WelderID] = @WelderID"

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Define parameters and types
                scCommand.Parameters.AddWithValue("@WelderID", guidWelderID)

                'Fill dataset
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dstDataSet As New clsDsmWelder
                    ' The rows go into the dataset table named "mWelder"; Fill adds a table of
                    ' that name if the dataset holds none. No match gives an empty table, not
                    ' Nothing.
                    sdaDataAdapter.Fill(dstDataSet, "mWelder")
                    Return dstDataSet
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            ' This handler must stay ahead of the general Catch, otherwise the abort would be
            ' wrapped in an ApplicationException like any other error.
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetRecord: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a dataset for given SQL parameters
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsmWelder

        ' Each condition is bound through its parameter, so values never enter the SQL text;
        ' only parameter names do.
        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            ' Each parameter object is also added to the command below, and an SqlParameter
            ' can belong to only one SqlParameterCollection, so a caller must pass new
            ' parameter objects on each call rather than reuse ones already added to another
            ' command.
            For Each spParam As SqlParameter In aspParams

                'Add SQL parameters
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the caller receives it wrapped in the
                    ' outer ApplicationException along with the method prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is taken from the parameter name, so each parameter must be
                ' named after a column of mWelder, for example "@WelderName" becomes
                ' "[WelderName] = @WelderName". Trim removes every leading and trailing '@',
                ' not just the first one.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters no WHERE is added and every row of mWelder comes back.
            ' Several parameters are joined with AND, for example "WHERE [WelderID] =
            ' @WelderID AND [WelderName] = @WelderName".
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill dataset
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dstDataSet As New clsDsmWelder
                    sdaDataAdapter.Fill(dstDataSet, "mWelder")
                    ' No match gives an empty "mWelder" table in the dataset, not Nothing.
                    Return dstDataSet
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            ' SQL errors and the parameter name check above both surface as an
            ' ApplicationException whose InnerException holds the cause.
            Throw New ApplicationException("clsDBmWelder.GetRecord: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a record for given SQL parameters performing a LIKE comparison on SQL strings
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsmWelder

        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Check type
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' LIKE is used only when Value is a .NET String; a SqlString, DBNull or
                    ' any other type falls through to "=". Wildcards come from the value
                    ' itself, so the caller passes "Sm%" to match names beginning with Sm.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill dataset
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dstDataSet As New clsDsmWelder
                    sdaDataAdapter.Fill(dstDataSet, "mWelder")
                    ' No match gives an empty "mWelder" table in the dataset, not Nothing.
                    Return dstDataSet
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetRecord: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get the first row within a datatable for a given table
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrmWelder

        ' Nothing is the result when no row is read; every other path either assigns a row or
        ' throws.
        GetDataRow = Nothing
        Try
            'Query
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using tblDataTable As New clsDtmWelder
                        sdaDataAdapter.Fill(tblDataTable)
                        ' Without ORDER BY, which row comes first is up to SQL Server and can
                        ' differ between calls.
                        If tblDataTable.Rows.Count > 0 Then
                            ' The cast succeeds only if the rows of clsDtmWelder are
                            ' clsDrmWelder rows; an InvalidCastException would reach the
                            ' caller wrapped below.
                            GetDataRow = CType(tblDataTable.Rows(0), clsDrmWelder)
                        Else
                            GetDataRow = Nothing
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get the first datarow for a given criteria
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrmWelder

        ' Nothing is the result when nothing matches; every other path either assigns a row or
        ' throws.
        GetDataRow = Nothing
        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Add SQL parameters
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come from parameter names, so "@WelderID" filters on
                ' [WelderID].
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using tblDataTable As New clsDtmWelder
                        sdaDataAdapter.Fill(tblDataTable)
                        If tblDataTable.Rows.Count > 0 Then
                            ' When several rows match, only the first is returned, and without
                            ' ORDER BY which one that is is not fixed.
                            GetDataRow = CType(tblDataTable.Rows(0), clsDrmWelder)
                        Else
                            GetDataRow = Nothing
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get the first datarow for given SQL parameters performing a LIKE comparison on SQL strings
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrmWelder

        GetDataRowLike = Nothing
        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Add SQL parameters
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' String values get LIKE, other values get "=", and all conditions are
                    ' joined with AND.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using tblDataTable As New clsDtmWelder
                        sdaDataAdapter.Fill(tblDataTable)
                        If tblDataTable.Rows.Count > 0 Then
                            ' As with GetDataRow, only the first matching row is returned and
                            ' its choice is not fixed without ORDER BY.
                            GetDataRowLike = CType(tblDataTable.Rows(0), clsDrmWelder)
                        Else
                            GetDataRowLike = Nothing
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datarow for given primary key value
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWelderID As Guid) As clsDrmWelder

        GetDataRow = Nothing
        ' AddWithValue infers the uniqueidentifier type from the Guid, so no explicit
        ' SqlDbType is set.
        Try
            'Query
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder] " & _
                "WHERE [WelderID] = @WelderID"

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddWithValue("@WelderID", guidWelderID)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using tblDataTable As New clsDtmWelder
                        sdaDataAdapter.Fill(tblDataTable)
                        If tblDataTable.Rows.Count > 0 Then
                            GetDataRow = CType(tblDataTable.Rows(0), clsDrmWelder)
                        Else
                            GetDataRow = Nothing
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datatable for a given table
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtmWelder

        Try
            'Query
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim tblDataTable As New clsDtmWelder
                    sdaDataAdapter.Fill(tblDataTable)
                    ' The table is returned to the caller and not disposed here; an empty
                    ' table, not Nothing, means no rows.
                    Return tblDataTable
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datatable for a given table and order by statement
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtmWelder

        ' The sort string is the only text joined into the SQL unparameterised, which is why
        ' it is checked first.
        Try
            'Only column names, brackets, commas and sort directions are allowed in the order by statement
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid order by statement: " & strOrderBy)
            End If

            'Query
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim.Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim tblDataTable As New clsDtmWelder
                    sdaDataAdapter.Fill(tblDataTable)
                    Return tblDataTable
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datatable for given SQL parameters
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtmWelder

        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Add SQL parameters
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come from parameter names, and with no parameters the whole
                ' table is returned.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim tblDataTable As New clsDtmWelder
                    sdaDataAdapter.Fill(tblDataTable)
                    ' An empty table, not Nothing, is returned when nothing matches.
                    Return tblDataTable
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datatable for given SQL parameters and an order by statement
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtmWelder

        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Add SQL parameters
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come from parameter names; the ORDER BY added below is
                ' independent of these conditions.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Only column names, brackets, commas and sort directions are allowed in the order by statement
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid order by statement: " & strOrderBy)
            End If
            ' ORDER BY must follow the WHERE text, so this append has to stay after the clause
            ' is joined.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim.Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim tblDataTable As New clsDtmWelder
                    sdaDataAdapter.Fill(tblDataTable)
                    Return tblDataTable
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datatable for given SQL parameters performing a LIKE comparison on SQL strings
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtmWelder

        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Check type
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' Only String values get LIKE; the caller supplies any % or _ wildcards in
                    ' the value.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim tblDataTable As New clsDtmWelder
                    sdaDataAdapter.Fill(tblDataTable)
                    ' An empty table, not Nothing, is returned when nothing matches.
                    Return tblDataTable
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Get a datatable for given SQL parameters performing a LIKE comparison on SQL strings and an order by statement
    ''' </summary>
    ''' <remarks>Requires the connection object to be provided by the caller and left open for subsequent use</remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtmWelder

        Try

            'If parameters were passed
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = _
                "SELECT [WelderID], [WelderName] " & _
                "FROM [mWelder]"
            For Each spParam As SqlParameter In aspParams

                'Check type
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' Only String values get LIKE and only the caller's own wildcards widen
                    ' the match; sorting is applied after this WHERE clause.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Only column names, brackets, commas and sort directions are allowed in the order by statement
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid order by statement: " & strOrderBy)
            End If
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim.Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            'Create command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Define parameters and types
                scCommand.Parameters.AddRange(aspParams)

                'Fill datatable
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim tblDataTable As New clsDtmWelder
                    sdaDataAdapter.Fill(tblDataTable)
                    Return tblDataTable
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            Throw 'This exception occurs when the application is closing, so ignore it
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: Error retrieving data from table ""mWelder"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
