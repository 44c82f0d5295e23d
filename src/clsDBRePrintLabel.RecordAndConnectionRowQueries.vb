' Reads rows of the RePrintLabel table into typed dataset, table and row objects, and every query
' selects the same seven columns. The methods that return a dataset open and close their own
' connection from g_strConnectionString, while the GetDataRow and GetDataTable families run on a
' connection the caller passes in. Filters come either from a fixed RePrintLabelID parameter or
' from caller SqlParameters whose names, without the '@', become column names joined with AND. The
' Like variants compare string values with LIKE instead of =. The Sort variants append caller
' ORDER BY text only after it passes a column-list pattern, and every method rethrows
' ThreadAbortException unchanged and wraps any other failure in an ApplicationException that keeps
' the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBRePrintLabel
#Region "Select Methods"

    ''' <summary>
    ''' Returns a populated dataset
    ''' </summary>
    ''' <param name="guidRePrintLabelID">The RePrintLabelID to search for</param>
    ''' <returns>A populated clsDsRePrintLabel dataset</returns>
    Public Shared Function GetDataSet( _
            ByVal guidRePrintLabelID As Guid _
    ) As clsDsRePrintLabel

        ' The ID travels as a parameter, so no value text is joined into this statement, and it is
        ' the same statement that GetRecord(Guid) runs.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"
        ' A normal return always carries a dataset, which is empty when no row matches, because
        ' any failure before the dataset is created ends in the Catch, which throws.
        Dim dsDataSet As clsDsRePrintLabel = Nothing

        Try
            ' The Using block disposes the connection even when Fill throws, so each call holds a
            ' connection only while its query runs.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsRePrintLabel
                        ' Fill loads the result into the dataset table named RePrintLabel, and a
                        ' query that finds nothing leaves that table empty rather than making the
                        ' method return Nothing.
                        sdaDataAdapter.Fill(dsDataSet, "RePrintLabel")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as is so that a thread abort is not reported as a data error by the
            ' wrapping below.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is appended, so
            ' callers see both this prefix and the SQL Server text.
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Returns a populated dataset
    ''' </summary>
    ''' <param name="strOrderBy">The column to order the query by</param>
    ''' <param name="guidRePrintLabelID">The RePrintLabelID to search for</param>
    ''' <returns>A populated clsDsRePrintLabel dataset</returns>
    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal guidRePrintLabelID As Guid _
    ) As clsDsRePrintLabel

        ' Ends with ORDER BY and a trailing space so the validated sort text can be appended
        ' directly after the parameterised ID filter.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID ORDER BY "
        Dim dsDataSet As clsDsRePrintLabel = Nothing

        Try
            ' This runs the same column-list check as GetDataTableSort, but before any connection
            ' is opened, so a rejected sort text costs no database round trip. The
            ' ApplicationException it raises is caught below and wrapped again with the table
            ' message.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression.")
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                ' The statement is built by plain concatenation, for example ending in 'ORDER BY
                ' [PipeNumber] DESC', and relies on the pattern above to limit what the appended
                ' text can contain.
                Using scCommand As New SqlCommand(strSQL & strOrderBy, scConnection)
                    scCommand.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsRePrintLabel
                        sdaDataAdapter.Fill(dsDataSet, "RePrintLabel")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function


    ''' <summary>
    ''' Returns a populated dataset
    ''' </summary>
    ''' <param name="guidRePrintLabelID">The RePrintLabelID to search for</param>
    ''' <returns>A populated clsDsRePrintLabel dataset</returns>
    Public Shared Function GetRecord( _
            ByVal guidRePrintLabelID As Guid _
    ) As clsDsRePrintLabel

        ' Same statement and parameter as GetDataSet, so for the same ID both methods return the
        ' same rows.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"
        Dim dsDataSet As clsDsRePrintLabel = Nothing

        Try
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsRePrintLabel
                        sdaDataAdapter.Fill(dsDataSet, "RePrintLabel")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetRecord: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Returns a populated dataset
    ''' </summary>
    ''' <param name="aspParams">Parameters used to query table</param>
    ''' <returns>A populated clsDsRePrintLabel dataset</returns>
    Public Shared Function GetRecord( _
            ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsRePrintLabel

        Dim dsDataSet As clsDsRePrintLabel = Nothing

        ' Building the statement inside Try means that a parameter name without '@' is also
        ' reported through the wrapped ApplicationException.
        Try
            ' Holds one condition per parameter, in the order the caller passed them.
            Dim lsFields As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                ' Each name must start with '@' because the same text serves both as the SQL
                ' placeholder and, once trimmed, as the column name.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips '@' from both ends, so '@PipeNumber' yields '[PipeNumber] =
                ' @PipeNumber'. Because the column comes from the parameter name, each name has to
                ' match a column of the table.
                lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the WHERE clause is left off and every row is returned. The two
            ' parameters @PipeNumber and @LocationID give '... WHERE [PipeNumber] = @PipeNumber
            ' AND [LocationID] = @LocationID'.
            If lsFields.Count > 0 Then strSQL &= " WHERE " & Join(lsFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's own parameter objects are attached, so the values and types the
                    ' caller set on them are what the server receives.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsRePrintLabel
                        sdaDataAdapter.Fill(dsDataSet, "RePrintLabel")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetRecord: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Returns a populated dataset
    ''' </summary>
    ''' <param name="aspParams">Parameters used to query table</param>
    ''' <returns>A populated clsDsRePrintLabel dataset</returns>
    Public Shared Function GetRecordLike( _
            ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDsRePrintLabel

        Dim dsDataSet As clsDsRePrintLabel = Nothing

        Try
            Dim lsFields As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only values whose runtime type is String get LIKE, and the caller puts any % or
                ' _ wildcards in the value itself. A value of 'ABC%' matches every entry in that
                ' column starting with ABC, while Guids, numbers and dates still compare with =.
                If TypeOf spParam.Value Is String Then
                    lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Conditions are joined with AND, so a row must satisfy all of them; passing one
            ' string and one Guid gives one LIKE condition and one = condition.
            If lsFields.Count > 0 Then strSQL &= " WHERE " & Join(lsFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsRePrintLabel
                        sdaDataAdapter.Fill(dsDataSet, "RePrintLabel")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetRecord: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Returns a populated data row
    ''' </summary>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <returns>A populated clsDrRePrintLabel data row</returns>
    Public Shared Overloads Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection _
    ) As clsDrRePrintLabel

        ' There is no filter and no ORDER BY, so the row returned is whichever one the server
        ' sends first, and the whole table is read before that row is taken.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"

        Try
            ' The caller's connection is not opened or closed here. Fill opens it if it is closed
            ' and closes it again afterwards, but leaves an already open connection open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtRePrintLabel
                        sdaDataAdapter.Fill(dtDataTable)
                        ' An empty result falls through to Return Nothing, so callers must test
                        ' for Nothing rather than expect an empty row.
                        If dtDataTable.Rows.Count > 0 Then
                            ' The cast relies on the typed table producing clsDrRePrintLabel rows;
                            ' if it does not, the cast throws and the failure is wrapped below.
                            Return CType(dtDataTable.Rows(0), clsDrRePrintLabel)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns a populated data row
    ''' </summary>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <param name="aspParams">Parameters used to query table</param>
    ''' <returns>A populated clsDrRePrintLabel data row</returns>
    Public Shared Overloads Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDrRePrintLabel

        Try
            ' Builds the same equality filter as GetRecord, but runs it on the caller's connection
            ' and keeps only one row.
            Dim lsFields As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lsFields.Count > 0 Then strSQL &= " WHERE " & Join(lsFields.ToArray, " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtRePrintLabel
                        sdaDataAdapter.Fill(dtDataTable)
                        ' When several rows meet the conditions, only the first is returned and
                        ' the rest are dropped; zero matches give Nothing.
                        If dtDataTable.Rows.Count > 0 Then
                            Return CType(dtDataTable.Rows(0), clsDrRePrintLabel)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a populated data row using LIKE comparison on string values
    ''' </summary>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <param name="aspParams">Parameters used to query table</param>
    ''' <returns>A populated clsDrRePrintLabel data row</returns>
    Public Shared Overloads Function GetDataRowLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDrRePrintLabel

        Try
            Dim lsFields As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings use LIKE as in GetRecordLike, so a pattern such as '%12' can match many
                ' rows, of which only the first one the server returns is kept.
                If TypeOf spParam.Value Is String Then
                    lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lsFields.Count > 0 Then strSQL &= " WHERE " & Join(lsFields.ToArray, " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtRePrintLabel
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            Return CType(dtDataTable.Rows(0), clsDrRePrintLabel)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a populated data row
    ''' </summary>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <param name="guidRePrintLabelID">The RePrintLabelID to search for</param>
    ''' <returns>A populated clsDrRePrintLabel data row</returns>
    Public Shared Overloads Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidRePrintLabelID As Guid _
    ) As clsDrRePrintLabel

        ' Filters on the ID parameter; the result is the first row read, or Nothing when no row
        ' has that ID.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"

        Try
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtRePrintLabel
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            Return CType(dtDataTable.Rows(0), clsDrRePrintLabel)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns a populated data table
    ''' </summary>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <returns>A populated clsDtRePrintLabel data table</returns>
    Public Shared Overloads Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection _
    ) As clsDtRePrintLabel

        ' Reads the whole table with no filter and no sort order.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"

        Try
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    ' Not placed in a Using block because the table is handed back and the caller
                    ' then owns it; a query with no rows returns an empty table, not Nothing.
                    Dim dtDataTable As New clsDtRePrintLabel
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a populated data table
    ''' </summary>
    ''' <param name="strOrderBy">The column to order the query by</param>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <returns>A populated clsDtRePrintLabel data table</returns>
    Public Shared Overloads Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection _
    ) As clsDtRePrintLabel

        ' The ORDER BY keyword is already part of the constant, so callers pass only the column
        ' list, for example 'CreatedDate DESC'.
        Const strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] ORDER BY "

        Try
            ' ORDER BY cannot be passed as a parameter, so the text is appended to the statement
            ' as is. The pattern allows only column names with an optional ASC or DESC,
            ' separated by commas, so "[PipeNumber] DESC, CreatedDate" passes but anything with a
            ' quote, semicolon, parenthesis or hyphen is rejected. An empty string fails the
            ' pattern, and Nothing makes Regex.IsMatch throw before any SQL runs.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression.")
            Using scCommand As New SqlCommand(strSQL & strOrderBy, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtRePrintLabel
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a populated data table
    ''' </summary>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <param name="aspParams">Parameters used to query table</param>
    ''' <returns>A populated clsDtRePrintLabel data table</returns>
    Public Shared Overloads Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDtRePrintLabel

        Try
            Dim lsFields As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Same equality filter as GetRecord; an empty parameter list returns the full table,
            ' just as the overload without parameters does.
            If lsFields.Count > 0 Then strSQL &= " WHERE " & Join(lsFields.ToArray, " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    ' Returned without disposal, so the filled table belongs to the caller.
                    Dim dtDataTable As New clsDtRePrintLabel
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a populated data table
    ''' </summary>
    ''' <param name="strOrderBy">The column to order the query by</param>
    ''' <param name="scConnection">A configured SQL connection</param>
    ''' <param name="aspParams">Parameters used to query table</param>
    ''' <returns>A populated clsDtRePrintLabel data table</returns>
    Public Shared Overloads Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDtRePrintLabel

        Try
            Dim lsFields As New List(Of String)
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lsFields.Count > 0 Then strSQL &= " WHERE " & Join(lsFields.ToArray, " AND ")
            ' Here the sort text is checked after the WHERE clause is built, so a parameter name
            ' missing its '@' is reported before a bad sort expression. Either failure is wrapped
            ' by the Catch below.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression.")
            ' ORDER BY is appended last because it has to follow WHERE. With @LocationID and
            ' 'PipeNumber', the statement ends '... WHERE [LocationID] = @LocationID ORDER BY
            ' PipeNumber'.
            strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters are attached after the text is complete, and their names must
                ' match the placeholders that the loop above wrote into the WHERE clause.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtRePrintLabel
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return Nothing
    End Function

#End Region

End Class
