Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBNonConformance

   ' Sort text: a comma-separated list of column names, each optionally followed by ASC or DESC.
   Private Const mstrOrderByPattern As String = "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?\s*(?:,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?\s*)*)?$"

   '''<summary>
   '''Get data from table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="scConnection">Valid SqlConnection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if no transaction is required.</param> 
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDtNonConformance</returns>
   '''<remarks>
   ''' WHERE clause uses equality operator (=) for all comparisons.
   ''' Optional parameters may be excluded from the parameter list.
   '''</remarks>
   Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDtNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            ' Only names starting with '@' pass, because the same name is used both as the column
            ' (after the '@' is trimmed) and as the SQL placeholder. Without the '@' the
            ' placeholder would read as a column reference.
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            ' Trim strips '@' from both ends of the name to form the column, so "@PileNumber"
            ' becomes "[PileNumber] = @PileNumber". The column name comes only from the parameter
            ' name, so each name must match a column of NonConformance or the query fails on the
            ' server.
            lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
         Next spParam
         ' With no parameters there is no WHERE clause, and every row of NonConformance is
         ' returned.
         If lstWhere.Count > 0 Then
            ' Conditions are joined with AND, so a row must match every parameter. For example,
            ' LocationID and PileNumber give "WHERE [LocationID] = @LocationID AND [PileNumber] =
            ' @PileNumber".
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If

         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' The same parameter objects the caller passed in are added here, so their names must
            ' match the placeholders built into the WHERE clause above.
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dtTable As New clsDtNonConformance
               ' Fill opens the connection if it is closed and closes it again afterwards. If the
               ' connection is already open, it is left open.
               daEnvTable.Fill(dtTable)
               Return dtTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         ' The original exception is kept as the inner exception, so the SQL error detail is still
         ' available to the caller.
         Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Get data from table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="strOrderBy">Columns for the ORDER BY clause.</param>
   '''<param name="scConnection">Valid SqlConnection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if no transaction is required.</param> 
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDtNonConformance</returns>
   '''<remarks>
   ''' WHERE clause uses equality operator (=) for all comparisons.
   ''' Optional parameters may be excluded from the parameter list.
   '''</remarks>
   Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDtNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            ' The name rule is the same as in GetDataTable: "@NCRCategory" becomes "[NCRCategory]
            ' = @NCRCategory".
            lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
         Next spParam
         If lstWhere.Count > 0 Then
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If
         ' The sort text is added to the SQL as it stands, so it must be a comma-separated list of
         ' column names, each optionally followed by ASC or DESC. "[NCRDate] DESC, PileNumber" passes. Any
         ' quote, semicolon, hyphen or parenthesis is rejected.
         If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
         ' ORDER BY comes after the WHERE clause, as SQL requires.
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dtTable As New clsDtNonConformance
               daEnvTable.Fill(dtTable)
               Return dtTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Get data from table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="scConnection">Valid SqlConnection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if no transaction is required.</param> 
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDtNonConformance</returns>
   '''<remarks>
   ''' WHERE clause uses LIKE for string values and equality operator (=) for all other comparisons.
   ''' Optional parameters may be excluded from the parameter list.
   '''</remarks>
   Public Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDtNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            ' Only values of type String are matched with LIKE. Numbers, Guids, dates and DBNull
            ' use equality.
            If TypeOf spParam.Value Is String Then
               ' The caller supplies any wildcards in the value itself. "P1%" matches "P1", "P10"
               ' and "P1A", while a string with no '%' or '_' matches only that exact text,
               ' subject to the column collation.
               lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
            Else
               lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstWhere.Count > 0 Then
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If

         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' Parameter names and values are sent unchanged. Only the operator chosen above
            ' differs between string and non-string values.
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dtTable As New clsDtNonConformance
               daEnvTable.Fill(dtTable)
               Return dtTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Get data from table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="strOrderBy">Columns for the ORDER BY clause.</param>
   '''<param name="scConnection">Valid SqlConnection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if no transaction is required.</param> 
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDtNonConformance</returns>
   '''<remarks>
   ''' WHERE clause uses LIKE for string values and equality operator (=) for all other comparisons.
   ''' Optional parameters may be excluded from the parameter list.
   '''</remarks>
   Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDtNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            ' Values of type String use LIKE, and all other types use equality. Wildcards such as
            ' '%' must already be in the value.
            If TypeOf spParam.Value Is String Then
               lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
            Else
               lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstWhere.Count > 0 Then
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If
         ' The sort text has the same check as in GetDataTableSort: column names, each
         ' optionally followed by ASC or DESC, separated by commas.
         If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dtTable As New clsDtNonConformance
               daEnvTable.Fill(dtTable)
               Return dtTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Get data from table 'NonConformance' for the record with the supplied NCRID
   '''</summary>
   '''<param name="scConnection">Valid SqlConnection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if no transaction is required.</param> 
   '''<param name="guidNCRID">NCRID: Uniquely identifies a NCR.</param>
   '''<returns>clsDtNonConformance</returns>
   Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidNCRID As Guid) As clsDtNonConformance
      Try
         ' The NCRID is passed as a parameter rather than built into the SQL text, so no string
         ' formatting of the Guid is involved.
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' AddWithValue takes its SQL type from the Guid, so the comparison is made against
            ' NCRID as uniqueidentifier.
            cmdTableSelect.Parameters.AddWithValue("@NCRID", guidNCRID)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dtTable As New clsDtNonConformance
               ' When no record has this NCRID, the returned table is empty rather than Nothing.
               daEnvTable.Fill(dtTable)
               Return dtTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Get data from table 'NonConformance' for the record with the supplied NCRID
   '''</summary>
   '''<param name="strOrderBy">Columns for the ORDER BY clause.</param>
   '''<param name="scConnection">Valid SqlConnection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if no transaction is required.</param> 
   '''<param name="guidNCRID">NCRID: Uniquely identifies a NCR.</param>
   '''<returns>clsDtNonConformance</returns>
   Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidNCRID As Guid) As clsDtNonConformance
      Try
         ' The sort text is checked before the SQL is built, so an invalid value never reaches the
         ' command.
         If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
         ' Sorting a lookup on one NCRID affects order only if more than one row shares that id.
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            cmdTableSelect.Parameters.AddWithValue("@NCRID", guidNCRID)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dtTable As New clsDtNonConformance
               daEnvTable.Fill(dtTable)
               Return dtTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Gets all data from the table 'NonConformance'
   '''</summary>
   '''<param name="scConnection">Valid Sql Connection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if not required.</param>
   '''<returns>clsDsNonConformance</returns>
   Public Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsNonConformance
      Try
         ' There is no WHERE clause, so every NonConformance record is read into memory.
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dsTable As New clsDsNonConformance()
               ' The table name "NonConformance" sends the rows to the dataset table with that
               ' name. If the dataset had no such table, Fill would create a new one instead.
               daEnvTable.Fill(dsTable, "NonConformance")
               Return dsTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Gets all data from the table 'NonConformance'
   '''</summary>
   '''<param name="strOrderBy">Columns for the ORDER BY clause.</param>
   '''<param name="scConnection">Valid Sql Connection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if not required.</param>
   '''<returns>clsDsNonConformance</returns>
   Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsNonConformance
      Try
         ' The sort text has the same check as the other Sort methods, and it is done
         ' before the SQL is built.
         If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
         ' The ORDER BY follows directly after the FROM clause because this method has no filter.
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
         ' Define Command 
         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dsTable As New clsDsNonConformance()
               daEnvTable.Fill(dsTable, "NonConformance")
               Return dsTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   '''Gets data from the table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="scConnection">Valid Sql Connection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if not required.</param>
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDsNonConformance</returns>
   Public Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            ' The name rule is the same as in the table methods: the leading '@' is required, and
            ' the trimmed name must be a column.
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
         Next spParam
         If lstWhere.Count > 0 Then
            ' Conditions are combined with AND, and no parameters means all rows.
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If

         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            ' The caller's parameter objects are attached to this command as they are.
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dsTable As New clsDsNonConformance()
               ' Fill uses the same table name as GetDataSet, so both methods fill the same table
               ' in the dataset.
               daEnvTable.Fill(dsTable, "NonConformance")
               Return dsTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   ''' Gets data from the table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="strOrderBy">Columns for the ORDER BY clause.</param>
   '''<param name="scConnection">Valid Sql Connection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if not required.</param>
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDsNonConformance</returns>
   Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
         Next spParam
         If lstWhere.Count > 0 Then
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If
         ' The sort text is checked after the WHERE clause is built, but before anything is sent
         ' to the server.
         If Not Regex.IsMatch(If(strOrderBy, ""), mstrOrderByPattern) Then Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
         ' ORDER BY goes after WHERE.
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dsTable As New clsDsNonConformance()
               daEnvTable.Fill(dsTable, "NonConformance")
               Return dsTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

   '''<summary>
   ''' Gets data from the table 'NonConformance' for all records that match the supplied named parameters
   '''</summary>
   '''<param name="scConnection">Valid Sql Connection to the Database.</param>
   '''<param name="stTransaction">Optional transaction. Set to Nothing if not required.</param>
   '''<param name="aspParams">List of named SqlParameters. Each name must start with '@' and match a column name.</param>
   '''<returns>clsDsNonConformance</returns>
   '''<remarks>
   ''' WHERE clause uses LIKE for string values and equality operator (=) for all other comparisons.
   '''</remarks>
   Public Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As clsDsNonConformance
      Try
         Dim lstWhere As New List(Of String)
         Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"
         ' construct parameterised part of where clause
         For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
            If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            ' Values of type String use LIKE with any wildcards the caller supplied, and every
            ' other type uses equality, as in GetDataTableLike.
            If TypeOf spParam.Value Is String Then
               lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
            Else
               lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next spParam
         If lstWhere.Count > 0 Then
            ' Conditions are combined with AND. An empty parameter list returns every record.
            strSQL &= " WHERE " & System.String.Join(" AND ", lstWhere.ToArray)
         End If

         Using cmdTableSelect As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            cmdTableSelect.Parameters.AddRange(aspParams)
            ' Get table 
            Using daEnvTable As New SqlClient.SqlDataAdapter(cmdTableSelect)
               Dim dsTable As New clsDsNonConformance()
               ' The rows go to the dataset table named "NonConformance", the same table used by
               ' the other dataset methods.
               daEnvTable.Fill(dsTable, "NonConformance")
               Return dsTable
            End Using ' daTable
         End Using ' cmdTableSelect
      Catch ex As Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
      End Try
   End Function

End Class
