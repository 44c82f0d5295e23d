' Reads rows of the zMenuPCConfig table into typed DataSets, or one typed DataRow, using SELECT
' statements that all list the same four columns. Filtered overloads turn each SqlParameter's
' name, minus its '@', into a column test joined with AND, then bind those same parameters to the
' command; the Like overloads use LIKE for string values. Sorted overloads pass the caller's ORDER
' BY text through ValidateOrderBy while the SQL string is built, so a bad sort fails before any
' connection is opened. The DataSet methods open their own connection from g_strConnectionString,
' while GetDataRow runs on a connection the caller supplies. Every failure except a thread abort
' is rethrown as an ApplicationException wrapping the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzMenuPCConfig
  '*
  '* ValidateOrderBy
  '*
  Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
    ' Accepts only a comma-separated list of these four column names. Each name may be in brackets
    ' and may be followed by ASC or DESC, compared without regard to case. Any other shape throws.
    ' On success the caller's text is returned unchanged, spacing and bracket style included.
    Dim astrColumns() As String = {"MenuID", "MenuConfigID", "MenuName", "IsActive"}
    ' Nothing is treated as an empty string, and splitting an empty string yields one empty item,
    ' which has no tokens and so throws. A trailing comma, as in "MenuID,", also produces an empty
    ' item and is rejected, so an empty sort is never accepted.
    For Each strItem As String In Split(If(strOrderBy, ""), ",")
      ' Runs of spaces collapse because empty entries are dropped: " MenuName   DESC" gives the
      ' tokens MenuName and DESC. Only the space character separates tokens here.
      Dim astrTokens() As String = strItem.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
      Dim blnValid As Boolean = astrTokens.Length >= 1 AndAlso astrTokens.Length <= 2
      ' Brackets are stripped from both ends before the lookup, so "[IsActive]" and "isactive"
      ' both match IsActive.
      If blnValid Then blnValid = astrColumns.Contains(astrTokens(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase)
      If blnValid AndAlso astrTokens.Length = 2 Then blnValid = astrTokens(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse astrTokens(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)
      ' Example: "MenuName DESC, [IsActive]" passes both items, "MenuName DOWN" fails on the
      ' direction and "Price" fails the column list. The exception is thrown inside the caller's
      ' Try, so the caller rewraps it with its own message.
      If Not blnValid Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
    Next
    ' Returning the input lets callers validate and concatenate in a single expression.
    Return strOrderBy
  End Function

  '*
  '* GetDataSetSort
  '*
  Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDszMenuPCConfig
    Try
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] ORDER BY " & ValidateOrderBy(strOrderBy)
      Using scSQL As New SqlConnection(g_strConnectionString)
        ' Fill leaves an already-open connection open, so the connection stays open until Close or
        ' the end of the Using block.
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            ' A new DataSet is created for each call, and Fill puts the rows into its table named
            ' zMenuPCConfig.
            GetDataSetSort = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSetSort, "zMenuPCConfig")
          End Using
        End Using
        ' Close is reached only on success; when an exception is thrown, the Using block still
        ' disposes, and thereby closes, the connection.
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' All other errors, including the sort and parameter-name exceptions raised above, become an
      ' ApplicationException that keeps the original as InnerException.
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataSet
  '*
  Public Overloads Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      ' Each parameter becomes an equality test on the column of the same name. For example,
      ' @MenuName and @IsActive give "WHERE [MenuName] = @MenuName AND [IsActive] = @IsActive".
      ' With no parameters there is no WHERE clause and every row is returned.
      For Each spParameter In aspParams
        ' A name without the leading '@' throws here, before any SQL runs, because the same name
        ' serves both as the column and as the placeholder.
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Trim removes '@' from both ends of the name to form the column, so the parameter name
        ' has to match a column of the table for the query to run.
        strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next spParameter
      ' Join places AND only between tests, so a single parameter gives one test with no AND.
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          ' The caller's SqlParameter objects themselves are attached to this command. ADO.NET
          ' refuses to add a parameter that already belongs to another command's collection, so
          ' pass new instances for each call.
          cmdSELECT.Parameters.AddRange(aspParams)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetDataSet = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSet, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataSetSort
  '*
  Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next spParameter
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      ' The ORDER BY follows the WHERE clause and is checked the same way as in the
      ' single-argument overload.
      strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          cmdSELECT.Parameters.AddRange(aspParams)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetDataSetSort = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSetSort, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataSetLike
  '*
  Public Overloads Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Only values whose runtime type is String get LIKE, so wildcards such as % and _ in them
        ' take effect. For example, @MenuName = "Main%" matches names starting with Main, while
        ' @IsActive = True still uses =. A DBNull or Nothing value is not a String and takes the
        ' equality branch.
        If TypeOf spParameter.Value Is String Then
          strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
        Else
          strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
        End If
      Next spParameter
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          ' The placeholders in the SQL text are taken from these same ParameterName values, so
          ' the text and the bound collection always line up.
          cmdSELECT.Parameters.AddRange(aspParams)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetDataSetLike = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSetLike, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataSetLikeSort
  '*
  Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Uses the same LIKE-or-equality choice as GetDataSetLike, followed by the checked ORDER
        ' BY.
        If TypeOf spParameter.Value Is String Then
          strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
        Else
          strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
        End If
      Next spParameter
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          cmdSELECT.Parameters.AddRange(aspParams)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetDataSetLikeSort = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSetLikeSort, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataSet
  '*
  Public Overloads Shared Function GetDataSet(ByVal guidMenuID As Guid) As clsDszMenuPCConfig
    Try
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
          ' uniqueidentifier.
          cmdSELECT.Parameters.AddWithValue("@MenuID", guidMenuID)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetDataSet = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSet, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataSetSort
  '*
  Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidMenuID As Guid) As clsDszMenuPCConfig
    Try
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID ORDER BY " & ValidateOrderBy(strOrderBy)
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          cmdSELECT.Parameters.AddWithValue("@MenuID", guidMenuID)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetDataSetSort = New clsDszMenuPCConfig
            daSELECT.Fill(GetDataSetSort, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetRecord
  '*
  Public Overloads Shared Function GetRecord(ByVal guidMenuID As Guid) As clsDszMenuPCConfig
    ' Runs the same query and gives the same result as GetDataSet(Guid); only the error text
    ' differs. The whole DataSet is returned, and nothing here limits it to one row.
    Try
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          cmdSELECT.Parameters.AddWithValue("@MenuID", guidMenuID)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetRecord = New clsDszMenuPCConfig
            daSELECT.Fill(GetRecord, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetRecord
  '*
  Public Overloads Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig
    ' Builds the filter the same way as GetDataSet with parameters, so the DataSet may hold any
    ' number of matching rows.
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next spParameter
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          cmdSELECT.Parameters.AddRange(aspParams)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetRecord = New clsDszMenuPCConfig
            daSELECT.Fill(GetRecord, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetRecordLike
  '*
  Public Overloads Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuPCConfig
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      For Each spParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' String values are matched with LIKE, so a pattern can match several rows, and all of
        ' them are loaded.
        If TypeOf spParameter.Value Is String Then
          strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
        Else
          strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
        End If
      Next spParameter
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      ' Retrieve records and fill a zMenuPCConfig DataSet.
      Using scSQL As New SqlConnection(g_strConnectionString)
        scSQL.Open()
        Using cmdSELECT As New SqlCommand(strSQL, scSQL)
          cmdSELECT.Parameters.AddRange(aspParams)
          Using daSELECT As New SqlDataAdapter(cmdSELECT)
            GetRecordLike = New clsDszMenuPCConfig
            daSELECT.Fill(GetRecordLike, "zMenuPCConfig")
          End Using
        End Using
        scSQL.Close()
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataRow
  '*
  Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrzMenuPCConfig
    ' Starts as Nothing so that an empty result returns Nothing rather than raising an error.
    GetDataRow = Nothing
    Try
      ' Retrieve records and fill a zMenuPCConfig DataRow.
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      ' The command runs on the caller's connection, which this method never disposes. Fill opens
      ' the connection if it is closed and closes it again afterwards, and it leaves an
      ' already-open connection open.
      Using cmdSELECT As New SqlCommand(strSQL, scConnection)
        Using daSELECT As New SqlDataAdapter(cmdSELECT)
          Using dt As New clsDtzMenuPCConfig
            ' Without a source table name, Fill loads the rows straight into this typed table.
            daSELECT.Fill(dt)
            ' The query has no ORDER BY, so when several rows exist, which one comes first is up
            ' to the server. The cast relies on the typed table producing rows of this row class.
            If dt.Rows.Count > 0 Then GetDataRow = CType(dt.Rows(0), clsDrzMenuPCConfig)
          End Using
        End Using
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function

  '*
  '* GetDataRow
  '*
  Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuPCConfig
    GetDataRow = Nothing
    Try
      Dim strParams As New List(Of String)
      Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
      Dim spParameter As SqlParameter
      For Each spParameter In aspParams
        ' Applies the same '@' check and equality filter as GetDataSet. Because only the first
        ' result is kept, pass the columns that identify a single row when a specific row is
        ' wanted.
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        strParams.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next spParameter
      If strParams.Count > 0 Then strSQL += " WHERE " & Join(strParams.ToArray, " AND ")
      ' Retrieve records and fill a zMenuPCConfig DataRow.
      Using cmdSELECT As New SqlCommand(strSQL, scConnection)
        ' Binds the caller's parameter objects to this command, with the same restriction against
        ' reusing them in another command's collection.
        cmdSELECT.Parameters.AddRange(aspParams)
        Using daSELECT As New SqlDataAdapter(cmdSELECT)
          Using dt As New clsDtzMenuPCConfig
            daSELECT.Fill(dt)
            ' Returns Nothing when the filter matches no row; when several rows match, all but the
            ' first are discarded.
            If dt.Rows.Count > 0 Then GetDataRow = CType(dt.Rows(0), clsDrzMenuPCConfig)
          End Using
        End Using
      End Using
    Catch exThreadAbort As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' Wraps any failure, including a closed connection that cannot be opened or a bad parameter
      ' name, with the original kept as InnerException.
      Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
    End Try
  End Function
End Class
