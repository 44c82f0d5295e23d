Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBRigModel

#Region "get data from the table"

    ''' <summary>Checks that the sort clause only holds column names with an optional ASC or DESC</summary>
    ''' <param name="strOrderBy">The column names seperated by a comma</param>
    ''' <returns>The sort clause</returns>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' Each sort item is either a bracketed name without a closing bracket inside it, or a
        ' plain identifier that starts with a letter or underscore. Dotted parts are allowed, and
        ' ASC or DESC may follow. For example, "RigNo DESC, [IsActive]" passes, while "RigNo; x"
        ' or "RigNo -- x" fail.
        Dim strItem As String = "(\[[^\]]+\]|[A-Za-z_]\w*)(\.(\[[^\]]+\]|[A-Za-z_]\w*))*(\s+(ASC|DESC))?"
        ' The pattern is anchored at both ends, so the whole string must be a comma-separated list
        ' of items. Nothing fails here, and so does an empty or all-blank string. IgnoreCase lets
        ' "asc" and "Desc" through.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" & strItem & "(\s*,\s*" & strItem & ")*\s*$", RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' The checked string is returned unchanged, so the text spliced into ORDER BY is exactly
        ' the text that passed the pattern.
        Return strOrderBy
    End Function

    ''' <summary>Gets a row of data from the table and returns a datatable</summary>
    ''' <param name="strOrderBy">The column names seperated by a comma</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The datatable</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtRigModel
        ' Every failure in this block comes out as an ApplicationException with the original as
        ' its inner exception. This includes the parameter-name check and a rejected sort order.
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                ' Each parameter name must be "@" plus the column name. The name is used both as
                ' the placeholder and, with "@" trimmed, as the bracketed column to filter on.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @RigNo and @IsActive give "[RigNo] = @RigNo", and the next step
                ' joins them into "WHERE [RigNo] = @RigNo AND [IsActive] = @IsActive".
                asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, and every row of the table is read.
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            ' The sort order is checked after the filter is built and before any command exists. A
            ' rejected order therefore throws without touching the database.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' A SqlParameter can belong to only one command's parameter collection. The same
                ' parameter objects cannot be passed to a second call.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDtRigModel()
                    ' Fill opens the connection if it is closed and closes it again afterwards. An
                    ' open connection is left open. When no row matches, the result is an empty
                    ' table, not Nothing.
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' The abort is rethrown as is, so callers see the ThreadAbortException itself rather
            ' than one wrapped in an ApplicationException.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and returns a datatable</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The datatable</returns>
    ''' <remarks>If the sql parameter is a string type then it will use a Like clause</remarks>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtRigModel
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice follows the runtime type of Value, not the parameter's SqlDbType.
                ' Nothing, DBNull and non-string values all get the "=" form.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards such as % must already be in the parameter value. Without them,
                    ' LIKE compares the whole value.
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters, every row is read, unsorted.
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New clsDtRigModel()
                    daAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and returns a datatable</summary>
    ''' <param name="strOrderBy">The column names seperated by a comma</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The datatable</returns>
    ''' <remarks>If the sql parameter is a string type then it will use a Like clause</remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtRigModel
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' As in GetDataTableLike, only a String value turns the filter into LIKE.
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            ' The sort order is checked only after all parameter names have passed their check.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New clsDtRigModel()
                    daAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and returns a datatable</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The datatable</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
         ByVal guidRigModelID As System.Guid) As clsDtRigModel

        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                " FROM [RigModel] WHERE [RigModelID] = @RigModelID"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the parameter type from the Guid, so the comparison is
                ' against a uniqueidentifier value. An unknown identifier gives an empty table.
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New clsDtRigModel()
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Gets a row of data from the table and returns a datatable</summary>
    ''' <param name="strOrderBy">The column names to sort by, seperated by commas</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The datatable</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
         ByVal guidRigModelID As System.Guid) As clsDtRigModel

        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                " FROM [RigModel] WHERE [RigModelID] = @RigModelID ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDtRigModel()
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Gets a row of data from the table and puts it into a data set</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDsRigModel

        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                " FROM [RigModel]"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New clsDsRigModel()
                    ' Rows are filled into the data set table named "RigModel". If the data set
                    ' has no table of that name, Fill adds a new one instead of using a typed
                    ' table.
                    daAdapter.Fill(GetDataSet, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Gets a rows of data from the table and puts it into a data set</summary>
    ''' <param name="strOrderBy">The column names seperated by a comma</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDsRigModel

        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                " FROM [RigModel] ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDsRigModel()
                    daAdapter.Fill(GetDataSetSort, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Gets a row of data from the table and returns a Dataset</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsRigModel
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters, this reads the whole table, the same as the overload without
            ' parameters.
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New clsDsRigModel()
                    daAdapter.Fill(GetDataSet, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and returns a Dataset</summary>
    ''' <param name="strOrderBy">The column names to sort on, seperated by commas</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsRigModel
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameters become owned by this command, so they cannot be reused in another
                ' call.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDsRigModel()
                    daAdapter.Fill(GetDataSetSort, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and returns a Dataset</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The dataset</returns>
    ''' <remarks>If the sql parameter is a string type then it will use a Like clause</remarks>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsRigModel
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a String value turns the filter into LIKE. Any other value, including
                ' DBNull, is compared with "=".
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New clsDsRigModel()
                    daAdapter.Fill(GetDataSetLike, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and returns a Dataset</summary>
    ''' <param name="strOrderBy">The column names to sort on, seperated by commas</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <param name="aspParams">an array of Sql parameters</param>
    ''' <returns>The dataset</returns>
    ''' <remarks>If the sql parameter is a string type then it will use a Like clause</remarks>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDsRigModel
        Try
            Dim asColumns As New List(Of String)
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Pattern and exact filters are joined with AND, so a row must match every parameter.
            If asColumns.Count > 0 Then strSQL &= " WHERE " & Join(asColumns.ToArray, " AND ")
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New clsDsRigModel()
                    daAdapter.Fill(GetDataSetLikeSort, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a row of data from the table and puts it into a data set</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidRigModelID As System.Guid) As clsDsRigModel

        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                " FROM [RigModel] WHERE [RigModelID] = @RigModelID"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' At most the rows with this identifier are read. An unknown identifier leaves the
                ' "RigModel" table empty.
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New clsDsRigModel()
                    daAdapter.Fill(GetDataSet, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Gets a row of data from the table and puts it into a data set</summary>
    ''' <param name="strOrderBy">The column names to order by, seperated by commas</param>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidRigModelID As System.Guid) As clsDsRigModel

        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                " FROM [RigModel] WHERE [RigModelID] = @RigModelID ORDER BY " & SafeOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDsRigModel()
                    daAdapter.Fill(GetDataSetSort, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Gets a row of data from the "RigModel" table and returns a Dataset with all the column settings</summary>
    ''' <param name="scConnection">The Sql server connection</param>
    ''' <returns>The dataset</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal guidRigModelID As System.Guid) As clsDsRigModel
        Try
            Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
               " FROM [RigModel] WHERE [RigModelID] = @RigModelID"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' This runs the same query and fill as GetDataSet with an identifier. Only the
                ' error prefix differs.
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New clsDsRigModel()
                    daAdapter.Fill(GetRecord, "RigModel")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
