' Reads rows of the PileInstallationRecord table into a new clsDsPileInstallationRecord typed
' dataset, filtered by a record Guid or by caller-supplied SqlParameters and optionally sorted.
' Every public method selects the same fixed column list and may append a WHERE clause in which
' each parameter's name, minus its '@', is used as the column name. Some methods also append an
' ORDER BY, and that text must first pass IsSafeOrderByClause. Each call opens its own connection
' from g_strConnectionString and fills the table named "PileInstallationRecord"; apart from that
' string, no state is shared between calls. Any failure other than a thread abort is rethrown as
' an ApplicationException that wraps the original exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileInstallationRecord

#Region "Data retrieval methods"

  ''' <summary>
  ''' Allows only column names with an optional ASC or DESC, separated by commas, so "[PileNumber]
  ''' DESC, [PipeNumber]" passes but anything with a quote, semicolon, hyphen or parenthesis fails.
  ''' Nothing returns False, and so does an empty string, because the pattern needs at least one
  ''' column.
  ''' </summary>
  Private Shared Function IsSafeOrderByClause(ByVal strOrderBy As String) As Boolean
    ' Checking for Nothing first is needed because Regex.IsMatch throws ArgumentNullException on a
    ' null input, and that would escape as a different exception type.
    If strOrderBy Is Nothing Then Return False
    ' The pattern allows dotted names, so "dbo.[Pile Number] asc, Zone" passes; (?i) makes ASC and
    ' DESC case-insensitive, and .NET's \w also matches digits, underscores and Unicode letters.
    ' "Zone DESC; DROP" fails because the anchored pattern cannot match the semicolon.
    Return Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$")
  End Function

  ''' <summary>
  ''' With only an order string, VB overload resolution picks this method over the ParamArray
  ''' overload, so the query returns every row of the table in the requested order.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPileInstallationRecord
    Try
      ' Validation runs before any connection is opened. Because the throw sits inside the Try,
      ' the generic Catch below wraps it, so callers see the "Invalid ORDER BY" text inside the
      ' outer message and in InnerException.
      If Not IsSafeOrderByClause(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      ' Bind the dataset to the data adapter.
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] ORDER BY " & strOrderBy
      ' Using disposes the connection even if Fill throws, so the explicit Close below only
      ' matters on the success path.
      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()
        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSetSort = New clsDsPileInstallationRecord
            ' Fill maps the result set into the dataset's table with this name; if no rows match,
            ' the table is left empty rather than an error being raised.
            sdaAdapter.Fill(GetDataSetSort, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      ' ThreadAbortException is rethrown as-is so that it is not wrapped into an
      ' ApplicationException by the general handler below.
      Throw
    Catch ex As Exception
      ' Wrapping keeps the original exception as InnerException, so callers can inspect
      ' SqlException details after catching ApplicationException.
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' With no parameters, no WHERE clause is added and the whole table is returned. Otherwise rows
  ''' must match every parameter, because the conditions are joined with AND.
  ''' </summary>
  Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileInstallationRecord
    Try
      ' Build the SQL statement, including the WHERE clause if required.
      Dim strParams As New List(Of String)
      Dim param As SqlClient.SqlParameter
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"
      For Each param In aspParams
        ' Every parameter name must start with '@', because the same name is used both as the SQL
        ' placeholder and, once the '@' is removed, as the column name.
        If (param.ParameterName.StartsWith("@") = False) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
        End If

        ' Trim('@'c) strips '@' from both ends, so "@PileNumber" yields "[PileNumber] =
        ' @PileNumber". A parameter whose Value is DBNull still produces "=", which matches no
        ' rows under the default ANSI_NULLS setting.
        strParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
      Next
      ' For example, @LocationID and @Zone give " WHERE [LocationID] = @LocationID AND [Zone] =
      ' @Zone". A null element in aspParams fails earlier, at ParameterName, and is wrapped like
      ' any other error.
      If strParams.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", strParams.ToArray)

      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()
        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          ' The caller's own SqlParameter objects are attached to this command. Their names
          ' therefore have to match the placeholders built above exactly, which is guaranteed
          ' because both come from the same ParameterName.
          sqlComm.Parameters.AddRange(aspParams)
          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSet = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetDataSet, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Same filtering as GetDataSet(ParamArray), plus a caller-supplied ORDER BY.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileInstallationRecord
    Try
      ' Build the SQL statement, including the WHERE clause if required.
      Dim strParams As New List(Of String)
      Dim param As SqlClient.SqlParameter
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"
      For Each param In aspParams
        If (param.ParameterName.StartsWith("@") = False) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
        End If

        strParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
      Next
      ' The WHERE clause must be appended before the ORDER BY, because SQL requires that clause
      ' order.
      If strParams.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", strParams.ToArray)
      ' Unlike the single-argument sort overload, here the order text is checked only after the
      ' WHERE clause is built. A bad parameter name is therefore reported ahead of a bad ORDER BY.
      If Not IsSafeOrderByClause(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      strSQL &= " ORDER BY " & strOrderBy

      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()
        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          sqlComm.Parameters.AddRange(aspParams)
          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSetSort = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetDataSetSort, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' This variant matches string-valued parameters with LIKE instead of "=", so callers put
  ''' wildcards into the value itself, such as "P1%".
  ''' </summary>
  Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileInstallationRecord
    Try
      ' Build the SQL statement, including the WHERE clause if required.
      Dim strParams As New List(Of String)
      Dim param As SqlClient.SqlParameter
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"
      For Each param In aspParams
        If (param.ParameterName.StartsWith("@") = False) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
        End If

        ' The choice depends on the runtime type of Value, not on SqlDbType. For example,
        ' @PileNumber = "P1%" and @LocationID = a Guid give " WHERE [PileNumber] LIKE @PileNumber
        ' AND [LocationID] = @LocationID".
        If TypeOf param.Value Is String Then
          strParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
        Else
          strParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
        End If
      Next
      If strParams.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", strParams.ToArray)

      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()
        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          sqlComm.Parameters.AddRange(aspParams)
          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSetLike = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetDataSetLike, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Combines the LIKE filtering of GetDataSetLike with a validated ORDER BY appended after the
  ''' WHERE clause.
  ''' </summary>
  Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileInstallationRecord
    Try
      ' Build the SQL statement, including the WHERE clause if required.
      Dim strParams As New List(Of String)
      Dim param As SqlClient.SqlParameter
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"
      For Each param In aspParams
        If (param.ParameterName.StartsWith("@") = False) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
        End If

        If TypeOf param.Value Is String Then
          strParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
        Else
          strParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
        End If
      Next
      If strParams.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", strParams.ToArray)
      ' As in the other filtered sort overload, the order text is checked only after the parameter
      ' loop has run.
      If Not IsSafeOrderByClause(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      strSQL &= " ORDER BY " & strOrderBy

      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()
        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          sqlComm.Parameters.AddRange(aspParams)
          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSetLikeSort = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetDataSetLikeSort, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' The Guid is bound through AddWithValue, which infers a uniqueidentifier parameter, so the
  ''' value is never concatenated into the SQL text.
  ''' </summary>
  Public Shared Overloads Function GetDataSet(ByVal guidPipeRecordID As Guid) _
  As clsDsPileInstallationRecord
    Try
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"
      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()

        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          sqlComm.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSet = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetDataSet, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord""" & ": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Filters by a single PipeRecordID and then applies the validated ORDER BY to that result.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                        ByVal guidPipeRecordID As Guid) _
  As clsDsPileInstallationRecord
    Try
      ' The check happens before the SQL string is built, so an invalid order never reaches the
      ' command text.
      If Not IsSafeOrderByClause(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID ORDER BY " & strOrderBy
      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()

        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          sqlComm.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetDataSetSort = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetDataSetSort, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetDataSet: Error retrieving data from table ""PileInstallationRecord""" & ": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Runs the same query as GetDataSet(Guid); the only difference is the method name in the wrapped
  ''' error message. When no row has that ID, the returned dataset's table is empty.
  ''' </summary>
  Public Shared Function GetRecord(ByVal guidPipeRecordID As Guid) _
  As clsDsPileInstallationRecord
    Try
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"
      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()

        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          sqlComm.Parameters.AddWithValue("@PipeRecordID", guidPipeRecordID)

          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetRecord = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetRecord, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetRecord: Error retrieving data from table ""PileInstallationRecord""" & ": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Builds the same equality-only, AND-joined filter as GetDataSet(ParamArray), with no LIKE
  ''' handling and no sorting.
  ''' </summary>
  Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
  As clsDsPileInstallationRecord
    Try
      ' Build the SQL statement, including the WHERE clause if required.
      Dim strParams As New List(Of String)
      Dim param As SqlClient.SqlParameter
      Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive] FROM [PileInstallationRecord]"
      For Each param In aspParams
        If (param.ParameterName.StartsWith("@") = False) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
        End If

        ' Column names come directly from the caller's parameter names, so a misspelt name
        ' surfaces as a SqlException, wrapped, when Fill runs.
        strParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
      Next
      If strParams.Count > 0 Then strSQL &= " WHERE " & String.Join(" AND ", strParams.ToArray)

      Using sqlConn As New SqlConnection(g_strConnectionString)
        sqlConn.Open()
        Using sqlComm As New SqlCommand(strSQL, sqlConn)
          ' AddRange attaches the very parameter objects passed in, so each name appears in the
          ' SQL exactly once per parameter supplied.
          sqlComm.Parameters.AddRange(aspParams)
          Using sdaAdapter As New SqlDataAdapter(sqlComm)
            GetRecord = New clsDsPileInstallationRecord
            sdaAdapter.Fill(GetRecord, "PileInstallationRecord")
          End Using
        End Using
        sqlConn.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBPileInstallationRecord.GetRecord: Error retrieving data from table ""PileInstallationRecord""" & ": " & ex.Message, ex)
    End Try
  End Function

#End Region

End Class
