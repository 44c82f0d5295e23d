' Reads rows of the RePrintLabel table into typed ADO.NET containers: a DataSet from the GetRecord
' pair, a single typed row from the GetDataRow family, and a whole typed table from the
' GetDataTable family. Every query uses the same seven-column SELECT. The parameter-array
' overloads build their WHERE clause from the SqlParameter names, so a parameter named @X filters
' column [X], and the Like variants compare string-valued filters with LIKE instead of =. The
' transaction-taking methods bind the command to the caller's SqlTransaction, while the GetRecord
' pair runs without one, and every failure other than a thread abort is rethrown as an
' ApplicationException wrapping the original error.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic


Partial Friend NotInheritable Class clsDBRePrintLabel

    ''' <summary>
    ''' Returns a new clsDsRePrintLabel holding every row whose columns equal the given parameter
    ''' values, with the conditions combined by AND. The command is created without a transaction,
    ''' so it fits a connection with no pending local transaction, because SqlClient refuses to run
    ''' such a command while one is open.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRePrintLabel
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            ' The same column list is repeated verbatim in every query in this class, so the shape
            ' each method returns stays alike only while all copies stay alike.
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                ' The parameter name doubles as the column name, so the leading '@' is needed both
                ' for SQL Server to see a parameter and for stripping it to a column name. This
                ' exception is raised inside the Try, so it reaches the caller wrapped by the
                ' generic Catch below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name and the result is bracketed as the
                ' column. For example, a parameter named @PipeNumber yields [PipeNumber] =
                ' @PipeNumber, and a name that matches no column of RePrintLabel makes the server
                ' reject the query.
                colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the list stays empty, no WHERE is added, and the whole table is
            ' returned. With several, e.g. @PipeNumber and @LocationID, the text becomes WHERE
            ' [PipeNumber] = @PipeNumber AND [LocationID] = @LocationID, so a row must match all
            ' of them.
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Do the basic SQL and fill the DataSet
            Using myCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                ' SqlDataAdapter.Fill opens the connection if it is closed and closes it again
                ' afterwards, leaving an already open connection open. The rows go into the
                ' DataSet table named RePrintLabel, which Fill creates if the DataSet has none by
                ' that name.
                Using daAdapter As New SqlDataAdapter(myCommand)
                    ' Create the DataSet
                    Dim dsRet As New clsDsRePrintLabel()
                    ' Fill the DataSet
                    daAdapter.Fill(dsRet, "RePrintLabel")
                    ' Return reference
                    Return dsRet
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so callers still see the abort type instead of an
            ' ApplicationException.
            Throw
        Catch exp As Exception
            ' Any other error, including the missing '@' check above and SQL errors, is wrapped
            ' with the table name in the message and the original kept as InnerException.
            Throw New ApplicationException("clsDBRePrintLabel.GetRecord: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Works like GetRecord but lets string-valued parameters use pattern matching, so the caller
    ''' puts wildcards in the value itself, e.g. '%123' to find pipe numbers ending in 123.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRePrintLabel
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not the declared SqlDbType. A
                ' String gets LIKE, while any other type, including Nothing or DBNull.Value, keeps
                ' =. For example, @PipeNumber = 'A1%' and @LocationID = 5 give WHERE [PipeNumber]
                ' LIKE @PipeNumber AND [LocationID] = @LocationID.
                If TypeOf (spParam.Value) Is String Then
                    colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Do the basic SQL and fill the DataSet
            Using myCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    ' Create the DataSet
                    Dim dsRet As New clsDsRePrintLabel()
                    ' Fill the DataSet
                    daAdapter.Fill(dsRet, "RePrintLabel")
                    ' Return reference
                    Return dsRet
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetRecord: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function


    ''' <summary>
    ''' Returns the first row of the whole unfiltered table, or Nothing when the table is empty. The
    ''' query has no ORDER BY, so which row comes first is left to the server.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBRePrintLabel.clsDrRePrintLabel
        Dim drRet As clsDBRePrintLabel.clsDrRePrintLabel = Nothing
        Try
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            ' Passing stTransaction lets the read run inside the caller's transaction and see that
            ' transaction's own uncommitted changes. It must belong to scConnection, or be Nothing
            ' when no local transaction is open.
            Using myCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    Using dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                        daAdapter.Fill(dtData)
                        ' Only the first row is kept: further rows are read but dropped, and an
                        ' empty result leaves drRet as Nothing. The cast assumes clsDtRePrintLabel
                        ' creates clsDrRePrintLabel rows; otherwise it fails with
                        ' InvalidCastException, which the Catch wraps.
                        If dtData.Rows.Count > 0 Then
                            drRet = CType(dtData.Rows(0), clsDBRePrintLabel.clsDrRePrintLabel)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
        Return drRet
    End Function

    ''' <summary>
    ''' Builds the same equality WHERE as the other parameter-array methods and returns the first
    ''' matching row or Nothing. With an empty parameter array it behaves like the unfiltered
    ''' overload above.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRePrintLabel.clsDrRePrintLabel
        Dim drRet As clsDBRePrintLabel.clsDrRePrintLabel = Nothing
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Do the basic SQL and fill the data table
            Using myCommand As New SQLCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    Using dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                        daAdapter.Fill(dtData)

                        If dtData.Rows.Count > 0 Then
                            drRet = CType(dtData.Rows(0), clsDBRePrintLabel.clsDrRePrintLabel)
                        End If

                    End Using
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
        Return drRet
    End Function

    ''' <summary>
    ''' Combines the LIKE-for-strings rule of GetRecordLike with the transaction and first-row
    ''' behavior of GetDataRow. A pattern such as 'A%' may match many rows, but only the first one
    ''' the server sends back is returned.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRePrintLabel.clsDrRePrintLabel
        Dim drRet As clsDBRePrintLabel.clsDrRePrintLabel = Nothing
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in GetRecordLike, a String value yields LIKE and every other value, Nothing
                ' included, yields =.
                If TypeOf (spParam.Value) Is String Then
                    colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Do the basic SQL and fill the data table
            Using myCommand As New SQLCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    Using dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                        daAdapter.Fill(dtData)

                        If dtData.Rows.Count > 0 Then
                            drRet = CType(dtData.Rows(0), clsDBRePrintLabel.clsDrRePrintLabel)
                        End If

                    End Using
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
        Return drRet
    End Function

    ''' <summary>
    ''' Looks up one row by its RePrintLabelID key and returns Nothing when no row has that Guid.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRePrintLabelID As Guid) As clsDBRePrintLabel.clsDrRePrintLabel
        Dim drRet As clsDBRePrintLabel.clsDrRePrintLabel = Nothing
        Try
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"
            ' AddWithValue infers SqlDbType.UniqueIdentifier from the Guid argument, so the key is
            ' compared as a GUID value.
            Using myCommand As New SQLCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                myCommand.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    Using dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                        daAdapter.Fill(dtData)

                        ' Return reference
                        If dtData.Rows.Count > 0 Then
                            drRet = CType(dtData.Rows(0), clsDBRePrintLabel.clsDrRePrintLabel)
                        End If

                    End Using
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
        Return drRet
    End Function

    ''' <summary>
    ''' Returns every row of RePrintLabel as a new typed table with no filter or ordering. The table
    ''' is not disposed here, so it belongs to the caller.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SQLTransaction) As clsDBRePrintLabel.clsDtRePrintLabel
        Try
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            Using myCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    Dim dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                    daAdapter.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy, with the same connection, transaction and error
    ''' handling as the unfiltered GetDataTable.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SQLTransaction) As clsDBRePrintLabel.clsDtRePrintLabel
        Try
            ' strOrderBy is appended verbatim after ORDER BY, so it must be valid T-SQL ordering
            ' text such as '[CreatedDate] DESC, [PipeNumber]'. An empty or blank value leaves a
            ' bare ORDER BY, which the server rejects, and the error reaches the caller as the
            ' wrapped ApplicationException.
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel] ORDER BY " & strOrderBy
            Using myCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    Dim dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                    daAdapter.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows that match every parameter by equality, as a caller-owned typed table. Zero
    ''' parameters return the whole table, and when no rows match the result is an empty table
    ''' rather than Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SQLTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRePrintLabel.clsDtRePrintLabel
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Do the basic SQL and fill the data table
            Using myCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    ' Create the data table
                    Dim dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                    ' Fill the data table
                    daAdapter.Fill(dtData)
                    ' Return reference
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Filtered and sorted variant: equality conditions are built from the parameters as in
    ''' GetDataTable, followed by the caller's ORDER BY text.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SQLTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRePrintLabel.clsDtRePrintLabel
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' The WHERE text has to be complete before ORDER BY is appended, because T-SQL
            ' requires WHERE to come before ORDER BY. With no parameters the statement is simply
            ' the SELECT from [RePrintLabel] followed by ORDER BY and strOrderBy.
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Add the ORDER BY
            strSQL &= " ORDER BY " & strOrderBy

            ' Do the basic SQL and fill the data table
            Using myCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    ' Create the data table
                    Dim dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                    ' Fill the data table
                    daAdapter.Fill(dtData)
                    ' Return reference
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows that match every parameter, with string values compared by LIKE and the
    ''' rest by equality, as a caller-owned typed table that is empty when nothing matches.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SQLTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRePrintLabel.clsDtRePrintLabel
        Try
            ' Create the WHERE part of the SQL statement
            Dim colWhereParams As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                                   "FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string without wildcards still goes through LIKE, which then behaves like
                ' equality, except that characters such as '_', '%' and '[' in the value are read
                ' as pattern syntax.
                If TypeOf (spParam.Value) Is String Then
                    colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    colWhereParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If colWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(colWhereParams.ToArray(), " AND ")
            End If

            ' Do the basic SQL and fill the data table
            Using myCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                myCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(myCommand)
                    ' Create the data table
                    Dim dtData As New clsDBRePrintLabel.clsDtRePrintLabel
                    ' Fill the data table
                    daAdapter.Fill(dtData)
                    ' Return reference
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Function

End Class
