' Reads rows of the RePrintLabel table into a clsDtRePrintLabel table or a clsDsRePrintLabel data
' set. Each method opens its own connection from g_strConnectionString and closes it before
' returning. Every query selects the same seven columns. Some variants add a WHERE clause built
' from the names of the caller's SqlParameters, some add an ORDER BY clause from a caller string,
' and some add both. The Like variants compare String values with LIKE and all other values with
' =, while the plain variants use = throughout. No state is kept between calls, and every failure
' except a thread abort reaches the caller as an ApplicationException that wraps the original.
Option Strict On
Option Explicit On
Option Infer Off
Partial Friend NotInheritable Class clsDBRePrintLabel

#Region " Public Shared Methods "

    ''' <summary>
    ''' Returns the rows whose columns equal every given parameter, sorted by strOrderBy. Each
    ''' parameter name, without its '@', must be a RePrintLabel column name, because it becomes the
    ''' column in the condition.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRePrintLabel
        Dim table As clsDtRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                ' The '@' check runs inside the Try, so this ApplicationException is caught by the
                ' general Catch below and rethrown inside a second ApplicationException.
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@PipeNumber" gives the
                ' condition "[PipeNumber] = @PipeNumber". The column comes from the name, and the
                ' value stays bound as a parameter.
                listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next
            If listConditions.Count > 0 Then
                ' Conditions are joined with AND in argument order. With an empty ParamArray the
                ' list stays empty, no WHERE is added, and the whole table is read.
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If
            ' strOrderBy is concatenated as written, not bound as a parameter, so it must already
            ' be ORDER BY text such as "[CreatedDate] DESC". If it is empty, the query text ends
            ' in "ORDER BY", the command fails, and the error comes back wrapped by the Catch
            ' below.
            strSQL &= " ORDER BY " & strOrderBy

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    ' AddRange attaches the caller's own SqlParameter objects. ADO.NET will not
                    ' add a parameter that already belongs to another command's collection, so
                    ' callers need to pass new parameter objects on each call.
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        ' table is only assigned here. Any earlier exception leaves through a
                        ' Catch that rethrows, so the final Return never sees an unassigned table.
                        table = New clsDtRePrintLabel
                        adapter.Fill(table)
                    End Using
                End Using
                ' Close is reached only when Fill succeeds. If an exception occurs, the Using
                ' block still disposes the connection, which also closes it.
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged instead of being wrapped, so it keeps its own
            ' type.
            Throw
        Catch ex As Exception
            ' Every DataTable method here uses the "GetDataTable" prefix in this message. The
            ' original exception is kept as InnerException.
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return table
    End Function

    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRePrintLabel
        Dim table As clsDtRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' The test checks the runtime type of Value. Nothing and DBNull are not String, so
                ' they fall to "=", and Guid, Integer or Date values are compared exactly.
                If TypeOf aspParam.Value Is String Then
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If listConditions.Count > 0 Then
                ' With no parameters the query has no WHERE clause and returns every row, just as
                ' the equality variants do.
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        table = New clsDtRePrintLabel
                        adapter.Fill(table)
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return table
    End Function

    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRePrintLabel
        Dim table As clsDtRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                If TypeOf aspParam.Value Is String Then
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If listConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If
            ' SQL requires ORDER BY to follow WHERE, so this is appended only after all the
            ' conditions.
            strSQL &= " ORDER BY " & strOrderBy

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    ' The parameter names were already written into the WHERE text, so each
                    ' placeholder there matches one of these parameters by name.
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        table = New clsDtRePrintLabel
                        adapter.Fill(table)
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return table
    End Function

    ''' <summary>
    ''' Reads the rows whose RePrintLabelID equals the given Guid. An id with no match returns an
    ''' empty table, not Nothing and not an exception.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal guidRePrintLabelID As Guid) As clsDtRePrintLabel
        Dim table As clsDtRePrintLabel
        Try
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    ' AddWithValue infers the SQL type from the Guid, giving a uniqueidentifier
                    ' parameter that is compared by exact equality.
                    aspCmd.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        table = New clsDtRePrintLabel
                        adapter.Fill(table)
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return table
    End Function

    ''' <summary>
    ''' Same lookup as GetDataTable(Guid), with strOrderBy added after the WHERE clause. The sort
    ''' only changes the result when more than one row has the same id.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidRePrintLabelID As Guid) As clsDtRePrintLabel
        Dim table As clsDtRePrintLabel
        Try
            ' As in the other sorted methods, strOrderBy is part of the command text, so it must
            ' name real columns or the query fails.
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID ORDER BY " & strOrderBy

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    aspCmd.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        table = New clsDtRePrintLabel
                        adapter.Fill(table)
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return table
    End Function

    ''' <summary>
    ''' Reads every row, with no filter and no sort, into a new clsDsRePrintLabel.
    ''' </summary>
    Public Shared Function GetDataSet() As clsDsRePrintLabel
        Dim objDataSet As clsDsRePrintLabel
        Try
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                ' No parameters are added, because this command text has no placeholders.
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        objDataSet = New clsDsRePrintLabel
                        ' Fill loads the rows into the data set's table named "RePrintLabel" and
                        ' creates that table if the data set has none, so callers read the rows
                        ' under that name.
                        adapter.Fill(objDataSet, "RePrintLabel")
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The data-set methods use the "GetDataSet" prefix in their messages, which tells
            ' their failures apart from the DataTable methods.
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Unfiltered read of every row into a new data set, ordered by the caller's strOrderBy text.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsRePrintLabel
        Dim objDataSet As clsDsRePrintLabel
        Try
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] ORDER BY " & strOrderBy

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        objDataSet = New clsDsRePrintLabel
                        ' The table name passed here must match the name callers use to reach the
                        ' rows in the returned data set.
                        adapter.Fill(objDataSet, "RePrintLabel")
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Data-set form of the equality filter, without a sort. A call with no arguments binds to the
    ''' parameterless GetDataSet overload, not to this one, and both return every row.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRePrintLabel
        Dim objDataSet As clsDsRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Each name must carry a leading '@' so that this condition's placeholder matches
                ' the parameter added to the command below.
                listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next
            If listConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    ' The same parameter objects that named the conditions supply their values.
                    ' Both lists come from one array, so they cannot fall out of step.
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        objDataSet = New clsDsRePrintLabel
                        adapter.Fill(objDataSet, "RePrintLabel")
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Equality filter plus sort, filling a data set. A call with only strOrderBy reads every row
    ''' sorted, the same as GetDataSetSort(String).
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRePrintLabel
        Dim objDataSet As clsDsRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
            Next
            If listConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If
            ' The sort text goes after the joined conditions. Without parameters the query becomes
            ' "FROM [RePrintLabel] ORDER BY " followed by strOrderBy.
            strSQL &= " ORDER BY " & strOrderBy

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        objDataSet = New clsDsRePrintLabel
                        ' The data set is created only after the command text is complete, so a
                        ' bad parameter name never leaves a half-filled data set behind.
                        adapter.Fill(objDataSet, "RePrintLabel")
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Data-set form of GetDataTableLike. String values use LIKE with caller-supplied wildcards,
    ''' and all other values use =.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRePrintLabel
        Dim objDataSet As clsDsRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' The choice between LIKE and = depends on the value's runtime type, not on the
                ' parameter's SqlDbType. A parameter typed as a string column but holding DBNull
                ' is compared with =.
                If TypeOf aspParam.Value Is String Then
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If listConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        objDataSet = New clsDsRePrintLabel
                        ' Rows go into the "RePrintLabel" table of the data set, as in every
                        ' data-set method here.
                        adapter.Fill(objDataSet, "RePrintLabel")
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Data-set form of GetDataTableLikeSort, combining LIKE filtering on String values with the
    ''' caller's ORDER BY text.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRePrintLabel
        Dim objDataSet As clsDsRePrintLabel
        Try
            Dim listConditions As New List(Of String)
            Dim strSQL As String
            Dim aspParam As SqlClient.SqlParameter

            strSQL = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] " & _
                "FROM [RePrintLabel]"

            For Each aspParam In aspParams
                If aspParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                If TypeOf aspParam.Value Is String Then
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    listConditions.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If listConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(listConditions.ToArray(), " AND ")
            End If
            ' strOrderBy is taken as raw SQL text, so a column named in it has to be written as it
            ' appears in the table, for example "[PipeNumber]".
            strSQL &= " ORDER BY " & strOrderBy

            Using aspConn As New SqlClient.SqlConnection(g_strConnectionString)
                aspConn.Open()
                Using aspCmd As New SqlClient.SqlCommand(strSQL, aspConn)
                    aspCmd.Parameters.AddRange(aspParams)
                    Using adapter As New SqlClient.SqlDataAdapter(aspCmd)
                        objDataSet = New clsDsRePrintLabel
                        ' Fill runs on the connection opened above. Because that connection is
                        ' already open, Fill leaves it open, and the explicit Close or the Using
                        ' block shuts it afterwards.
                        adapter.Fill(objDataSet, "RePrintLabel")
                    End Using
                End Using
                aspConn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped exception keeps the database error as InnerException, and its text is
            ' also copied into the message.
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
        Return objDataSet
    End Function

#End Region

End Class
