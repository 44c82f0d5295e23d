' Reads rows of the PileCheckList table over a caller-supplied SqlConnection and hands them back
' as a typed dataset, a typed table or a single typed row. Every query selects the same fifteen
' columns and filters in one of three ways: by a single Guid key, by caller SqlParameters, or not
' at all. For caller parameters, each name minus its '@' becomes a column name and the conditions
' are joined with AND; the "Like" variants compare String values with LIKE and everything else
' with '='. Sort variants pass the caller's ORDER BY text through SafeOrderByClause first. Each
' query method wraps its failures in ApplicationException but lets thread aborts pass through
' unchanged.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileCheckList

#Region " SELECT FUNCTIONS "

  ''' <summary>
  ''' Checks the ORDER BY text and returns it unchanged. It accepts a comma-separated list of one-
  ''' or two-part column names, each optionally bracketed and followed by ASC or DESC, in any letter
  ''' case. For example, "PileNumber DESC, [CreatedDate]" passes. "LEN(PileNumber)" and "PileNumber;
  ''' x" fail, because '(' and ';' are not word characters. Nothing, an empty string and blank text
  ''' fail too, since at least one \w+ name is required.
  ''' </summary>
  Private Shared Function SafeOrderByClause(ByVal strOrderBy As String) As String

    'only column names with an optional sort direction are accepted
    If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*\[?\w+\]?(\.\[?\w+\]?)?(\s+(ASC|DESC))?\s*(,\s*\[?\w+\]?(\.\[?\w+\]?)?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
      ' Every caller invokes this inside its own Try, so the caller receives this exception as the
      ' inner exception of an ApplicationException.
      Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
    End If
    Return strOrderBy

  End Function

  ''' <summary>
  ''' Returns a new clsDsPileCheckList whose "PileCheckList" table holds the rows that match all
  ''' given parameters, sorted by the checked strOrderBy. The filter is built the same way as in
  ''' GetRecordLike, and the ORDER BY is appended after any WHERE.
  ''' </summary>
  Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

    Try
      'Automatically generated on 13/10/2013 12:21:40 PM

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

      'confirm we have parameters
      Dim aryWhere As New List(Of String)
      ' Turns each parameter into one condition on the column of the same name. For example,
      ' @PileNumber = "A1%" and @LocationID = a Guid give "[PileNumber] LIKE @PileNumber AND
      ' [LocationID] = @LocationID".
      For Each spParam As SqlParameter In aspParams
        ' The text written into the SQL must match the name the server binds. A name such as
        ' "PileNumber" is rejected here, and the catch below rewraps this exception like any other
        ' error.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Only String values get LIKE, so % and _ act as wildcards, and a string with neither
        ' behaves like an exact match. Guid, numeric, Boolean and DBNull values take the '='
        ' branch.
        If TypeOf spParam.Value Is String Then
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          ' A DBNull value produces "= @name", which matches no rows under the default ANSI null
          ' handling.
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      ' With no parameters there is no WHERE clause, so the whole table is read and then sorted.
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

      'apply the order by
      strSQL &= " ORDER BY " & SafeOrderByClause(strOrderBy)

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection)

        'append parameters
        scmdToExecute.Parameters.AddRange(aspParams)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          ' AddRange has already attached the caller's SqlParameter objects to this command. A
          ' SqlParameter can belong to only one command's collection, so callers should pass
          ' parameter objects not attached to another command.
          Dim dsDataSet As New clsDsPileCheckList
          ' Naming the table "PileCheckList" makes Fill load the rows into that table of the typed
          ' dataset. Fill opens a closed connection and closes it afterwards, and leaves an
          ' already open connection open.
          sdaAdapter.Fill(dsDataSet, "PileCheckList")
          Return dsDataSet
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      ' Rethrows thread aborts as they are, so the general handler below does not wrap them in
      ' ApplicationException.
      Throw

    Catch ex As Exception
      ' Keeps the original exception as InnerException and copies its message into the new one.
      Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function
  ''' <summary>
  ''' Returns a new clsDsPileCheckList holding the rows whose PileCheckListID equals the given Guid.
  ''' The result is empty when none match.
  ''' </summary>
  Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidPileCheckListID As System.Guid) As clsDsPileCheckList

    'Automatically generated on 22/11/2006 10:37 AM

    Try

      ' The key is bound through a parameter rather than concatenated, so the Guid reaches the
      ' server as a typed value.
      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection)

        'append parameters
        scmdToExecute.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dsDataSet As New clsDsPileCheckList
          ' Rows go into the dataset's "PileCheckList" table, and the dataset is returned
          ' undisposed for the caller to own.
          sdaAdapter.Fill(dsDataSet, "PileCheckList")
          Return dsDataSet
        End Using

      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function
  ''' <summary>
  ''' Same lookup as GetDataSet by Guid, with the checked strOrderBy appended after the key filter.
  ''' </summary>
  Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPileCheckListID As System.Guid) As clsDsPileCheckList

    'Automatically generated on 22/11/2006 10:46 AM

    Try

      ' SafeOrderByClause runs while the SQL string is being built, so a bad sort expression fails
      ' before any command is created.
      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID ORDER BY " & SafeOrderByClause(strOrderBy)

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection)

        'append parameters
        scmdToExecute.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dsDataSet As New clsDsPileCheckList
          sdaAdapter.Fill(dsDataSet, "PileCheckList")
          Return dsDataSet
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataSet: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Runs the same key query as GetDataSet(scConnection, guid) and returns an identical dataset
  ''' shape. Only the method name in the error message differs.
  ''' </summary>
  Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidPileCheckListID As System.Guid) As clsDsPileCheckList

    'Automatically generated on 7/07/2005

    Try

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection)

        'append parameters
        scmdToExecute.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dsDataSet As New clsDsPileCheckList
          sdaAdapter.Fill(dsDataSet, "PileCheckList")
          Return dsDataSet
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function
  ''' <summary>
  ''' Filters on every given parameter with '=' whatever its type. A String value such as "A1%" is
  ''' therefore compared literally, and % is not a wildcard. With no parameters the whole table is
  ''' returned.
  ''' </summary>
  Public Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

    Try
      'Automatically generated on 13/10/2013 12:21:39 PM

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

      'confirm we have parameters
      Dim aryWhere As New List(Of String)
      For Each spParam As SqlParameter In aspParams
        ' A missing '@' is reported before any SQL is sent. The rewrapped message then names
        ' GetRecord.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection)

        'append parameters
        scmdToExecute.Parameters.AddRange(aspParams)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dsDataSet As New clsDsPileCheckList
          sdaAdapter.Fill(dsDataSet, "PileCheckList")
          Return dsDataSet
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function
  Public Shared Overloads Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileCheckList

    Try
      'Automatically generated on 13/10/2013 12:21:39 PM

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

      'confirm we have parameters
      Dim aryWhere As New List(Of String)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' This type test decides LIKE or '=' per parameter, so the same call can mix a pattern on
        ' one column with an exact match on another.
        If TypeOf spParam.Value Is String Then
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection)

        'append parameters
        scmdToExecute.Parameters.AddRange(aspParams)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dsDataSet As New clsDsPileCheckList
          sdaAdapter.Fill(dsDataSet, "PileCheckList")
          Return dsDataSet
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetRecord: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns the first row of an unfiltered, unordered read of the whole table, or Nothing when the
  ''' table is empty. Without ORDER BY, SQL Server does not define which row comes first. The
  ''' transaction is attached to the command; SqlClient requires this when the connection has a
  ''' pending local transaction, and Nothing is accepted when it has none.
  ''' </summary>
  Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBPileCheckList.clsDrPileCheckList

    'Automatically generated on 7/07/2005

    Dim drSelected As clsDBPileCheckList.clsDrPileCheckList = Nothing

    ' drSelected is declared before the Try so it can be returned after it, and it stays Nothing
    ' when no row was found.
    Try

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList]"

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          ' A typed table is filled directly, so Rows(0) is a row of that table and can be
          ' assigned to the typed row variable.
          Dim dtDataTable As New clsDBPileCheckList.clsDtPileCheckList
          Try
            sdaAdapter.Fill(dtDataTable)
            ' Only the first loaded row is kept, and any further rows are discarded.
            If dtDataTable.Rows.Count > 0 Then drSelected = dtDataTable.Rows(0)
          Finally
            ' The table is disposed even if Fill throws. The returned row is still reachable, and
            ' so is its Table.
            If Not dtDataTable Is Nothing Then dtDataTable.Dispose()
          End Try
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

    Return drSelected

  End Function
  ''' <summary>
  ''' Returns the first row that matches all parameters with '=' inside the given transaction, or
  ''' Nothing if none match. With no parameters this becomes the unfiltered read of the
  ''' parameterless overload.
  ''' </summary>
  Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBPileCheckList.clsDrPileCheckList

    Dim drSelected As clsDBPileCheckList.clsDrPileCheckList = Nothing

    Try
      'Automatically generated on 13/10/2013 12:21:40 PM

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

      'confirm we have parameters
      Dim aryWhere As New List(Of String)
      For Each spParam As SqlParameter In aspParams
        ' Parameter names are checked before the command is built, so a bad name causes no
        ' database call.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

        'append parameters
        scmdToExecute.Parameters.AddRange(aspParams)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dtDataTable As New clsDBPileCheckList.clsDtPileCheckList
          Try
            sdaAdapter.Fill(dtDataTable)
            If dtDataTable.Rows.Count > 0 Then drSelected = dtDataTable.Rows(0)
          Finally
            If Not dtDataTable Is Nothing Then dtDataTable.Dispose()
          End Try
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

    Return drSelected

  End Function

  ''' <summary>
  ''' Same as the parameter GetDataRow, except String values are matched with LIKE. When a pattern
  ''' matches several rows, the one returned is whichever the server yields first.
  ''' </summary>
  Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBPileCheckList.clsDrPileCheckList

    Dim drSelected As clsDBPileCheckList.clsDrPileCheckList = Nothing

    Try
      'Automatically generated on 13/10/2013 12:21:40 PM

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] FROM [PileCheckList]"

      'confirm we have parameters
      Dim aryWhere As New List(Of String)
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' String values become LIKE conditions and all other values '=', exactly as in
        ' GetRecordLike.
        If TypeOf spParam.Value Is String Then
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If aryWhere.Count > 0 Then strSQL &= " WHERE " & Join(aryWhere.ToArray, " AND ")

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

        'append parameters
        scmdToExecute.Parameters.AddRange(aspParams)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dtDataTable As New clsDBPileCheckList.clsDtPileCheckList
          Try
            sdaAdapter.Fill(dtDataTable)
            If dtDataTable.Rows.Count > 0 Then drSelected = dtDataTable.Rows(0)
          Finally
            If Not dtDataTable Is Nothing Then dtDataTable.Dispose()
          End Try
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

    Return drSelected

  End Function

  ''' <summary>
  ''' Looks up one row by PileCheckListID inside the given transaction. It returns Nothing when the
  ''' key is absent, and the first loaded row when more than one matches.
  ''' </summary>
  Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCheckListID As System.Guid) As clsDBPileCheckList.clsDrPileCheckList

    'Automatically generated on 20/11/2006 3:15 PM

    Dim drSelected As clsDBPileCheckList.clsDrPileCheckList = Nothing

    Try

      ' The key is bound as @PileCheckListID below, so this SQL is the same on every call.
      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList] WHERE [PileCheckListID] = @PileCheckListID"

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

        'append parameters
        scmdToExecute.Parameters.AddWithValue("@PileCheckListID", guidPileCheckListID)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dtDataTable As New clsDBPileCheckList.clsDtPileCheckList
          Try
            sdaAdapter.Fill(dtDataTable)
            ' An empty result leaves drSelected as Nothing, which the caller must check before
            ' using the row.
            If dtDataTable.Rows.Count > 0 Then drSelected = dtDataTable.Rows(0)
          Finally
            If Not dtDataTable Is Nothing Then dtDataTable.Dispose()
          End Try
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataRow: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

    Return drSelected

  End Function

  ''' <summary>
  ''' Reads the entire table inside the given transaction and returns the filled typed table. Unlike
  ''' GetDataRow, the table is not disposed here, so the caller owns it.
  ''' </summary>
  Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBPileCheckList.clsDtPileCheckList

    'Automatically generated on 7/07/2005

    Try

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList]"

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dtDataTable As New clsDBPileCheckList.clsDtPileCheckList
          ' If Fill throws, the table is not returned and the error surfaces as
          ' ApplicationException.
          sdaAdapter.Fill(dtDataTable)
          Return dtDataTable
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function
  ''' <summary>
  ''' Reads the entire table inside the given transaction, sorted by strOrderBy after
  ''' SafeOrderByClause accepts it. An invalid sort expression fails before the command is created.
  ''' </summary>
  Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBPileCheckList.clsDtPileCheckList

    'Automatically generated on 7/07/2005
    Try

      Dim strSQL As String = "SELECT [PileCheckListID], [PipeRecordID], [LocationID], [PileNumber], [IpilerReady], [PredrillComplete], " & _
                             "[OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], [ExclusionZone], [ClampInPlace], [HelmetOK], " & _
                             "[DepthMarkOK], [CreatedDate], [ModifiedDate] " & _
                             "FROM [PileCheckList] ORDER BY " & SafeOrderByClause(strOrderBy)

      'Create the commands
      Using scmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

        'fill table
        Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
          Dim dtDataTable As New clsDBPileCheckList.clsDtPileCheckList
          sdaAdapter.Fill(dtDataTable)
          ' Row order in the returned table follows the ORDER BY, because Fill adds rows in the
          ' order the reader returns them.
          Return dtDataTable
        End Using
      End Using

    Catch exAppEx As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clsDBPileCheckList.GetDataTable: Error retrieving data from table ""PileCheckList"": " & ex.Message, ex)

    End Try

  End Function

#End Region

End Class
