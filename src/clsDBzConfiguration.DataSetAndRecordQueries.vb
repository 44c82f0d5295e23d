' Reads rows of the zConfiguration table from SQL Server into new typed result objects, using the
' shared connection string g_strConnectionString. Each public method builds one SELECT over the
' same twelve columns. It can narrow that SELECT by ConfigID or by a WHERE clause built from the
' names of caller-supplied SqlParameters, and it can append an ORDER BY that must first pass
' CheckOrderBy. The method then opens its own connection, fills the result through a
' SqlDataAdapter, closes the connection, and disposes the adapter, command and connection in
' Finally. Failures other than a thread abort are rethrown as ApplicationException, with the
' original exception as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzConfiguration

#Region " Methods "


#Region " Method:  CheckOrderBy() "

 ''' <summary>
 ''' Checks a caller-supplied sort expression before it is pasted after ORDER BY. Only a list of
 ''' column names with ASC or DESC passes, so "[LogoPath] DESC, ConfigID" is accepted and
 ''' anything with quotes, semicolons, parentheses, hyphens or other words is refused.
 ''' </summary>
 Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

   ' Nothing skips the pattern test and is returned as is. An empty string also matches because
   ' the pattern allows zero characters. Callers add no ORDER BY for either.
   If (strOrderBy IsNot Nothing) AndAlso _
       Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
     ' Callers run CheckOrderBy inside their own Try, so this exception reaches their general
     ' Catch. It is wrapped there again with the table message and ends up as the InnerException
     ' of a second ApplicationException.
     Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
   End If

   ' The text comes back unchanged, with its spacing and letter case, so the caller's input is
   ' exactly what follows ORDER BY.
   Return strOrderBy

 End Function  'CheckOrderBy

#End Region

#Region " Method:  GetDataTableSort() "

 ''' <summary>
 ''' Loads the rows whose ConfigID equals guidConfigID into a new clsDtzConfiguration, sorted if a
 ''' sort expression is given. Unlike the DataSet methods, Fill gets no table name here and fills
 ''' the returned object directly.
 ''' </summary>
 Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
   ByVal guidConfigID As System.Guid) _
     As clsDtzConfiguration

   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   ' Building the SQL, opening the connection, filling and closing all sit in one Try. A refused
   ' sort expression, a failed Open and a failed Fill therefore all leave through the same Catch
   ' and the same cleanup.
   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
     ' Blank or whitespace-only sort text adds nothing, so CheckOrderBy only sees non-blank input.
     ' For example, "LogoPath DESC" gives "... WHERE [ConfigID] = @ConfigID ORDER BY LogoPath
     ' DESC".
     If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
     thisConnection = New SqlConnection(g_strConnectionString)

     ' The connection is opened before Fill runs, and SqlDataAdapter.Fill leaves an already open
     ' connection open, so the method closes it itself below.
     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     ' AddWithValue infers the uniqueidentifier type from the Guid, and the value travels as a
     ' parameter rather than inside the SQL text.
     thisCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

     thisAdapter = New SqlDataAdapter(thisCommand)
     ' Assigning to the function name sets the return value. If Fill then throws, control moves to
     ' the Catch and this object is never returned.
     GetDataTableSort = New clsDtzConfiguration
     thisAdapter.Fill(GetDataTableSort)

     ' Close runs only on success; on failure the connection is still released by Dispose in
     ' Finally.
     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     ' A thread abort is rethrown as it is, not wrapped, so callers and the runtime still see the
     ' abort itself.
     Throw
   Catch ex As Exception
     ' Any other failure becomes an ApplicationException that carries the original message text
     ' and keeps the original exception as InnerException.
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataTable: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     ' Each object is tested for Nothing because an early failure leaves the later variables
     ' unassigned. For example, a refused sort expression throws before the connection exists.
     ' Disposal runs in the order adapter, command, connection.
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataTableSort

#End Region

#Region " Method:  GetDataSet() "

 ''' <summary>
 ''' Loads every row of zConfiguration, with no filter and no sort, into a new clsDszConfiguration.
 ''' </summary>
 Public Shared Overloads Function GetDataSet() As clsDszConfiguration

   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"
     ' g_strConnectionString is read on each call, so a change to it takes effect on the next call
     ' of any method here.
     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSet = New clsDszConfiguration
     ' Passing "zConfiguration" makes Fill put the rows into the DataSet table of that name,
     ' creating the table if the dataset lacks it, so callers find the rows under that name.
     thisAdapter.Fill(GetDataSet, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSet

#End Region

#Region " Method:  GetDataSetSort() "

 ''' <summary>
 ''' Works like the parameterless GetDataSet but adds an optional ORDER BY. For example,
 ''' "[SyncScopeName], ConfigID DESC" passes CheckOrderBy and sorts by scope name, then by ConfigID
 ''' descending.
 ''' </summary>
 Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) _
     As clsDszConfiguration

   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"
     ' This query has no WHERE, so ORDER BY follows FROM [zConfiguration] directly.
     If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSetSort = New clsDszConfiguration
     thisAdapter.Fill(GetDataSetSort, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSetSort

 ''' <summary>
 ''' Filters by equality on one column per parameter, taking each column name from the parameter's
 ''' own name. With no parameters it returns every row, like the parameterless overload.
 ''' </summary>
 Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) _
     As clsDszConfiguration

   Dim astrWhere As New List(Of String)
   Dim thisParam As SqlParameter
   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"

     ' A Nothing element, or a parameter whose ParameterName is Nothing, fails on the member
     ' access here. That exception is wrapped by the Catch below like any other error.
     For Each thisParam In aspParams
       ' The leading "@" is required because the same name serves as the SQL placeholder and, once
       ' stripped, as the column name.
       If (Not (thisParam.ParameterName.StartsWith("@"))) Then
         Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                   thisParam.ParameterName)
       End If

       ' Trim removes every "@" at either end of the name, and the bare name is put in brackets.
       ' For example, @LogoPath and @SyncScopeName give "[LogoPath] = @LogoPath" and
       ' "[SyncScopeName] = @SyncScopeName".
       astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] = " & _
           thisParam.ParameterName)
     Next

     ' The conditions are joined with AND, so a row must match every parameter. The example above
     ' gives "WHERE [LogoPath] = @LogoPath AND [SyncScopeName] = @SyncScopeName". An empty list
     ' adds no WHERE at all.
     If (astrWhere.Count > 0) Then
       strSQL &= " WHERE " & Join(astrWhere.ToArray, " AND ")
     End If

     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     ' The caller's own SqlParameter objects are attached to this command. ADO.NET throws if a
     ' SqlParameter already belongs to another SqlParameterCollection.
     thisCommand.Parameters.AddRange(aspParams)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSet = New clsDszConfiguration
     ' The result has the same shape as the other DataSet methods: one table named zConfiguration
     ' holding zero or more rows.
     thisAdapter.Fill(GetDataSet, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSet

 ''' <summary>
 ''' Combines the WHERE built from the parameters with the optional checked ORDER BY. The parameter
 ''' names and values decide the filtering; strOrderBy affects only the ordering.
 ''' </summary>
 Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
   ByVal ParamArray aspParams() As SqlParameter) _
     As clsDszConfiguration

   Dim astrWhere As New List(Of String)
   Dim thisParam As SqlParameter
   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"

     For Each thisParam In aspParams
       If (Not (thisParam.ParameterName.StartsWith("@"))) Then
         Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                   thisParam.ParameterName)
       End If

       astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] = " & _
           thisParam.ParameterName)
     Next

     If (astrWhere.Count > 0) Then
       strSQL &= " WHERE " & Join(astrWhere.ToArray, " AND ")
     End If

     ' ORDER BY is appended after WHERE because SQL requires that order. For example, one
     ' parameter @DPSVersionID with sort text "ConfigID" gives "... WHERE [DPSVersionID] =
     ' @DPSVersionID ORDER BY ConfigID".
     If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddRange(aspParams)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSetSort = New clsDszConfiguration
     thisAdapter.Fill(GetDataSetSort, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSetSort

 ''' <summary>
 ''' Works like the parameter overload of GetDataSet, except that string-valued parameters are
 ''' compared with LIKE. The caller controls the pattern by putting wildcards such as % into the
 ''' value.
 ''' </summary>
 Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) _
     As clsDszConfiguration

   Dim astrWhere As New List(Of String)
   Dim thisParam As SqlParameter
   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"

     For Each thisParam In aspParams
       If (Not (thisParam.ParameterName.StartsWith("@"))) Then
         Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                   thisParam.ParameterName)
       End If

       ' The choice depends on the runtime type of Value. A String gets LIKE, while a Guid, a
       ' number, DBNull or Nothing takes the equality branch.
       If (TypeOf thisParam.Value Is String) Then
         astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] LIKE " & _
             thisParam.ParameterName)
       Else
         ' For example, @LogoPath = "%logo%" and @ConfigID holding a Guid give "[LogoPath] LIKE
         ' @LogoPath AND [ConfigID] = @ConfigID".
         astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] = " & _
             thisParam.ParameterName)
       End If
     Next

     If (astrWhere.Count > 0) Then
       strSQL &= " WHERE " & Join(astrWhere.ToArray, " AND ")
     End If

     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddRange(aspParams)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSetLike = New clsDszConfiguration
     thisAdapter.Fill(GetDataSetLike, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSetLike

 ''' <summary>
 ''' Pattern filtering as in GetDataSetLike, plus the optional ORDER BY checked by CheckOrderBy.
 ''' </summary>
 Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, _
   ByVal ParamArray aspParams() As SqlParameter) _
     As clsDszConfiguration

   Dim astrWhere As New List(Of String)
   Dim thisParam As SqlParameter
   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"

     For Each thisParam In aspParams
       If (Not (thisParam.ParameterName.StartsWith("@"))) Then
         Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                   thisParam.ParameterName)
       End If

       If (TypeOf thisParam.Value Is String) Then
         astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] LIKE " & _
             thisParam.ParameterName)
       Else
         astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] = " & _
             thisParam.ParameterName)
       End If
     Next

     If (astrWhere.Count > 0) Then
       strSQL &= " WHERE " & Join(astrWhere.ToArray, " AND ")
     End If

     ' Sort text reaches the SQL only after CheckOrderBy accepts it. A value such as
     ' "LEN(LogoPath)" is refused here, before any connection is created.
     If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddRange(aspParams)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSetLikeSort = New clsDszConfiguration
     thisAdapter.Fill(GetDataSetLikeSort, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSetLikeSort

#End Region

#Region " Method:  GetDataSet() "

 ''' <summary>
 ''' Loads the rows with the given ConfigID into the zConfiguration table of a clsDszConfiguration.
 ''' When no row matches, the table simply has no rows and no error is raised.
 ''' </summary>
 Public Shared Overloads Function GetDataSet(ByVal guidConfigID As System.Guid) As clsDszConfiguration

   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     ' The Guid is bound as a parameter, so the only test made is equality on ConfigID.
     thisCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSet = New clsDszConfiguration
     thisAdapter.Fill(GetDataSet, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSet

#End Region

#Region " Method:  GetDataSetSort() "

 ''' <summary>
 ''' The ConfigID query of GetDataSet with an optional checked ORDER BY appended after its WHERE.
 ''' </summary>
 Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
   ByVal guidConfigID As System.Guid) _
     As clsDszConfiguration

   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
     If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetDataSetSort = New clsDszConfiguration
     thisAdapter.Fill(GetDataSetSort, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetDataSetSort

#End Region

#Region " Method:  GetRecord() "

 ''' <summary>
 ''' Runs the same ConfigID query as GetDataSet(Guid) and returns the same kind of dataset; only its
 ''' error text names GetRecord instead.
 ''' </summary>
 Public Shared Overloads Function GetRecord(ByVal guidConfigID As System.Guid) As clsDszConfiguration

   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetRecord = New clsDszConfiguration
     ' Rows go into the zConfiguration table of the returned dataset, so callers read them there
     ' and not from a separate DataTable.
     thisAdapter.Fill(GetRecord, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetRecord

 ''' <summary>
 ''' Builds its equality filter from the parameter names exactly as the GetDataSet parameter
 ''' overload does. Called with no parameters, it returns the whole table.
 ''' </summary>
 Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) _
     As clsDszConfiguration

   Dim astrWhere As New List(Of String)
   Dim thisParam As SqlParameter
   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"

     For Each thisParam In aspParams
       If (Not (thisParam.ParameterName.StartsWith("@"))) Then
         Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                   thisParam.ParameterName)
       End If

       ' For example, @MenuConfigID gives "[MenuConfigID] = @MenuConfigID", and the value itself
       ' travels only through the parameter.
       astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] = " & _
           thisParam.ParameterName)
     Next

     If (astrWhere.Count > 0) Then
       strSQL &= " WHERE " & Join(astrWhere.ToArray, " AND ")
     End If

     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddRange(aspParams)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetRecord = New clsDszConfiguration
     thisAdapter.Fill(GetRecord, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetRecord


 ''' <summary>
 ''' Applies the same LIKE-or-equals rule as GetDataSetLike, but reports errors under the GetRecord
 ''' name.
 ''' </summary>
 Public Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) _
     As clsDszConfiguration

   Dim astrWhere As New List(Of String)
   Dim thisParam As SqlParameter
   Dim strSQL As String
   Dim thisConnection As SqlConnection
   Dim thisCommand As SqlCommand
   Dim thisAdapter As SqlDataAdapter

   Try
     strSQL = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], " & _
                "[HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], " & _
                "[SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] " & _
                "FROM [zConfiguration]"

     For Each thisParam In aspParams
       If (Not (thisParam.ParameterName.StartsWith("@"))) Then
         Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                   thisParam.ParameterName)
       End If

       ' "abc%" matches any text starting with "abc". Characters such as _ and [ inside a string
       ' value also act as LIKE wildcards, not as literal characters.
       If (TypeOf thisParam.Value Is String) Then
         astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] LIKE " & _
             thisParam.ParameterName)
       Else
         astrWhere.Add("[" & thisParam.ParameterName.Trim("@"c) & "] = " & _
             thisParam.ParameterName)
       End If
     Next

     If (astrWhere.Count > 0) Then
       strSQL &= " WHERE " & Join(astrWhere.ToArray, " AND ")
     End If

     thisConnection = New SqlConnection(g_strConnectionString)

     thisConnection.Open()

     thisCommand = New SqlCommand(strSQL, thisConnection)
     thisCommand.Parameters.AddRange(aspParams)

     thisAdapter = New SqlDataAdapter(thisCommand)
     GetRecordLike = New clsDszConfiguration
     ' As in the other DataSet methods, naming the table sends the rows into the result's
     ' zConfiguration table.
     thisAdapter.Fill(GetRecordLike, "zConfiguration")

     thisConnection.Close()
   Catch myException As System.Threading.ThreadAbortException
     Throw
   Catch ex As Exception
     Throw New System.ApplicationException("clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)
   Finally
     If Not (thisAdapter Is Nothing) Then
       thisAdapter.Dispose()
     End If
     If Not (thisCommand Is Nothing) Then
       thisCommand.Dispose()
     End If
     If Not (thisConnection Is Nothing) Then
       thisConnection.Dispose()
     End If
   End Try

 End Function  'GetRecordLike

#End Region


#End Region 'Methods

End Class 'clsDBzConfiguration
