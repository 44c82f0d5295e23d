' Reads rows of the PileTesting table into the typed clsDsPileTesting dataset, clsDtPileTesting
' table or a single clsDrPileTesting row. The dataset methods open their own connection from
' mdlDeclaration.g_strConnectionString, while the table and row methods run on a connection the
' caller passes in and keeps. Filters come either from a PileTestingID or from SqlParameters whose
' names, without the '@', are used as column names in a generated WHERE clause. Sort text passes
' through BuildOrderByWithoutTablePrefix, which only lets listed column names and ASC or DESC into
' the SQL. Every method wraps failures in an ApplicationException that keeps the original
' exception as InnerException, but lets a ThreadAbortException through as itself.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileTesting

#Region " Shared Functions "

#Region " Get DataSet / DataTable "

    ''' <summary>
    ''' Gets a strongly typed dataset filled with records from table "PileTesting".
    ''' </summary>
    ''' <returns>Returns clsDsPileTesting.</returns>
    Public Shared Function GetDataSet(ByVal guidPileTestingID As Guid) As clsDsPileTesting

        ' Uses a connection of its own, so it needs no open connection from the caller; when no
        ' row has the given ID the returned dataset holds an empty PileTesting table rather than
        ' Nothing.
        Dim dsDataSet As clsDsPileTesting
        Dim strSQL As String

        Try
            ' The column list is repeated in every query here and must stay in step with
            ' m_astrOrderColumns, or sort strings would accept names the SELECT lacks or reject
            ' ones it has.
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]" _
             & " WHERE [PileTestingID] = @PileTestingID"

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The Guid is sent as a typed parameter, so AddWithValue infers a
                    ' uniqueidentifier and the ID never becomes part of the SQL text.
                    scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsPileTesting
                        ' The name "PileTesting" selects which table of the dataset receives the
                        ' rows; if the dataset had no table of that name, Fill would add a new
                        ' one.
                        sdaAdapter.Fill(dsDataSet, "PileTesting")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' This catch comes before the general one so a thread abort leaves as itself instead
            ' of being wrapped in an ApplicationException.
            Throw

        Catch ex As Exception
            ' The method name and table go in front of the original message, and the original
            ' exception is kept as InnerException so callers can still reach, for example, the
            ' SqlException number.
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        ' dsDataSet is only assigned inside the Try; any failure there throws, so this line is
        ' reached only with a filled dataset.
        Return dsDataSet

    End Function

    ''' <summary>
    ''' Gets a strongly typed dataset filled with sorted records from table "PileTesting".
    ''' </summary>
    ''' <param name="strOrderBy">Text string that will be appended to the SQL Select statement ORDER BY clause.</param>
    ''' <returns>Returns clsDsPileTesting.</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidPileTestingID As Guid) As clsDsPileTesting

        ' Same query as GetDataSet with a validated ORDER BY appended; the sort applies only to
        ' the rows that match the given ID.
        Dim dsDataSet As clsDsPileTesting
        Dim strSQL As String

        Try
            ' BuildOrderByWithoutTablePrefix runs inside the Try, so a rejected sort string reaches the caller as an
            ' ApplicationException with the reason appended.
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]" _
             & " WHERE [PileTestingID] = @PileTestingID" _
             & " ORDER BY " & BuildOrderByWithoutTablePrefix(strOrderBy)
            ' Opens a connection of its own, so the sort text is checked and the SQL built before
            ' any connection is made.
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsPileTesting()
                        sdaAdapter.Fill(dsDataSet, "PileTesting")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Gets a strongly typed dataset filled with the "clsDrPileTesting" record.
    ''' </summary>
    ''' <returns>Returns clsDsPileTesting.</returns>
    Public Shared Function GetRecord(ByVal guidPileTestingID As Guid) As clsDsPileTesting

        ' Gives the same query and result shape as GetDataSet(Guid): a dataset whose PileTesting
        ' table holds the rows for this ID, or no rows.
        Dim dsDataSet As clsDsPileTesting
        Dim strSQL As String

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]" _
             & " WHERE [PileTestingID] = @PileTestingID"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsPileTesting
                        sdaAdapter.Fill(dsDataSet, "PileTesting")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Gets a strongly typed dataset filled with the "clsDrPileTesting" record.
    ''' </summary>
    ''' <returns>Returns clsDsPileTesting.</returns>
    Public Shared Function GetRecord(ParamArray ByVal aspParams() As SqlParameter) As clsDsPileTesting

        ' Each parameter becomes an equality test on the column named like the parameter, so
        ' "@Zone" filters on [Zone]; parameter names must match real column names or the server
        ' rejects the query.
        Dim dsDataSet As clsDsPileTesting
        Dim strSQL As String
        Dim slstWhere As New List(Of String)

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            ' For example "@Zone" and "@IsActive" produce "WHERE [Zone] = @Zone AND [IsActive] =
            ' @IsActive"; the tests are joined with AND in the order the parameters were given.
            For Each spParam As SqlParameter In aspParams
                ' The name is checked before it is used both as a column and as a placeholder; a
                ' name without '@' stops the whole call before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, and the name is wrapped in brackets
                ' to form the column reference.
                slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause and the whole table is read.
            If slstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The same parameter objects are attached to the command, so each placeholder
                    ' written above has a matching value; a SqlParameter can belong to only one
                    ' parameter collection at a time.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsPileTesting
                        sdaAdapter.Fill(dsDataSet, "PileTesting")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Gets a strongly typed dataset filled with the "clsDsPileTesting" record
    ''' using LIKE comparison for string columns (exact match for other column types).
    ''' </summary>
    ''' <returns>Returns clsDsPileTesting.</returns>
    Public Shared Function GetRecordLike(ParamArray ByVal aspParams() As SqlParameter) As clsDsPileTesting

        ' Works like GetRecord(ParamArray), except that parameters holding strings are compared
        ' with LIKE, so callers put any wildcards into the value themselves.
        Dim dsDataSet As clsDsPileTesting
        Dim strSQL As String
        Dim slstWhere As New List(Of String)

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice rests on the runtime type of Value, not on DbType: "@Zone" with value
                ' "A%" gives "[Zone] LIKE @Zone" and matches every zone starting with A, while a
                ' Guid or Boolean value gives "=".
                If TypeOf (spParam.Value) Is String Then
                    slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values that are not strings, including Nothing and DBNull, get an equality
                    ' test; a DBNull compared with "=" matches no row when ANSI_NULLS is on.
                    slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If slstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New clsDsPileTesting
                        sdaAdapter.Fill(dsDataSet, "PileTesting")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Gets an updatable "clsDrPileTesting" record.
    ''' </summary>
    ''' <returns>Returns clsDrPileTesting.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrPileTesting

        ' Runs on the caller's connection and leaves it open or closed as it was; drDataRow starts
        ' as Nothing so an empty table returns Nothing.
        Dim drDataRow As clsDrPileTesting = Nothing
        Dim strSQL As String

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, and
            ' leaves an already open one open, so the caller may pass either.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPileTesting
                        sdaAdapter.Fill(dtDataTable)
                        ' With no WHERE and no ORDER BY, which row comes first is up to the
                        ' server; the method only promises some row when the table is not empty.
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = DirectCast(dtDataTable.Rows(0), clsDrPileTesting)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Gets an updatable "clsDrPileTesting" record.
    ''' </summary>
    ''' <returns>Returns clsDrPileTesting.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrPileTesting

        ' Builds its WHERE clause from the parameters just as GetRecord(ParamArray) does, but
        ' fills a table on the caller's connection and returns only its first row.
        Dim drDataRow As clsDrPileTesting = Nothing
        Dim strSQL As String
        Dim slstWhere As New List(Of String)

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If slstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slstWhere.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPileTesting
                        sdaAdapter.Fill(dtDataTable)
                        ' If several rows match, only the first one returned by the server is
                        ' kept; no match returns Nothing.
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = DirectCast(dtDataTable.Rows(0), clsDrPileTesting)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Gets an updatable "clsDrPileTesting" record
    ''' using LIKE comparison for string columns (exact match for other column types).
    ''' </summary>
    ''' <returns>Returns clsDrPileTesting.</returns>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrPileTesting

        ' Combines the LIKE rule of GetRecordLike with the first-row result of GetDataRow; the
        ' string values carry their own wildcards.
        Dim drDataRow As clsDrPileTesting = Nothing
        Dim strSQL As String
        Dim slstWhere As New List(Of String)

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Same rule as GetRecordLike: a String value gives LIKE, anything else gives "=".
                If TypeOf (spParam.Value) Is String Then
                    slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If slstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slstWhere.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPileTesting
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = DirectCast(dtDataTable.Rows(0), clsDrPileTesting)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Gets an updatable "clsDrPileTesting" record.
    ''' </summary>
    ''' <returns>Returns clsDrPileTesting.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidPileTestingID As Guid) As clsDrPileTesting

        ' Looks the row up by PileTestingID on the caller's connection and returns it typed as
        ' clsDrPileTesting.
        Dim drDataRow As clsDrPileTesting = Nothing
        Dim strSQL As String

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]" _
             & " WHERE [PileTestingID] = @PileTestingID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPileTesting
                        sdaAdapter.Fill(dtDataTable)
                        ' A row is returned only when the ID exists; otherwise drDataRow stays
                        ' Nothing and the caller must check for it.
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = DirectCast(dtDataTable.Rows(0), clsDrPileTesting)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Gets a strongly typed datatable filled with records from table "PileTesting".
    ''' </summary>
    ''' <returns>Returns clsDtPileTesting.</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtPileTesting

        ' Returns every row of the table, in no set order, on the caller's connection.
        Dim dtDataTable As clsDtPileTesting
        Dim strSQL As String

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created inside the adapter's Using block but is not disposed
                    ' here; ownership passes to the caller.
                    dtDataTable = New clsDtPileTesting
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Gets a strongly typed datatable filled with sorted records from table "PileTesting".
    ''' </summary>
    ''' <param name="strOrderBy">Text string that will be appended to the SQL Select statement ORDER BY clause.</param>
    ''' <returns>Returns clsDtPileTesting.</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtPileTesting

        ' Whole table sorted by the validated sort text; a rejected sort string throws before the
        ' command is built.
        Dim dtDataTable As clsDtPileTesting
        Dim strSQL As String

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]" _
             & " ORDER BY " & BuildOrderByWithoutTablePrefix(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtPileTesting
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Gets a strongly typed datatable filled with records from table "PileTesting".
    ''' </summary>
    ''' <returns>Returns clsDtPileTesting.</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams() As SqlParameter) As clsDtPileTesting

        ' Same WHERE building as GetRecord(ParamArray), returning all matching rows as a table
        ' instead of a dataset.
        Dim dtDataTable As clsDtPileTesting
        Dim strSQL As String
        Dim slstWhere As New List(Of String)

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If slstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slstWhere.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtPileTesting
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Gets a strongly typed datatable filled with sorted records from table "PileTesting".
    ''' </summary>
    ''' <returns>Returns clsDtPileTesting.</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams() As SqlParameter) As clsDtPileTesting

        ' Filters like GetDataTable(ParamArray) and then sorts; parameter names are checked before
        ' the sort text, so a bad name is reported first.
        Dim dtDataTable As clsDtPileTesting
        Dim strSQL As String
        Dim slstWhere As New List(Of String)

        Try
            strSQL = "SELECT " _
             & "[PileTestingID], " _
             & "[PileNumber], " _
             & "[PileTestingType], " _
             & "[PileTestingTypeName], " _
             & "[CreatedDate], " _
             & "[ModifiedDate], " _
             & "[Zone], " _
             & "[IsActive]" _
             & " FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If slstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(slstWhere.ToArray, " AND ")
            End If
            ' ORDER BY has to follow the WHERE clause in T-SQL, so it is appended only after the
            ' filter is complete.
            strSQL &= " ORDER BY " & BuildOrderByWithoutTablePrefix(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtPileTesting
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Must list the same columns as the SELECT statements in this class. BuildOrderByWithoutTablePrefix accepts only
    ''' these names and writes them with this spelling.
    ''' </summary>
    Private Shared ReadOnly m_astrOrderColumns() As String = { _
     "PileTestingID", "PileNumber", "PileTestingType", "PileTestingTypeName", _
     "CreatedDate", "ModifiedDate", "Zone", "IsActive"}

    ''' <summary>
    ''' Turns caller sort text into SQL that holds only known column names and ASC or DESC; for
    ''' example "pilenumber desc, [Zone]" becomes "[PileNumber] DESC, [Zone]", and anything else
    ''' throws an ApplicationException.
    ''' </summary>
    Private Shared Function BuildOrderByWithoutTablePrefix(ByVal strOrderBy As String) As String

        Dim slstItems As New List(Of String)

        ' A Nothing sort string throws here instead of failing at Split.
        If strOrderBy Is Nothing Then
            Throw New ApplicationException("Invalid ORDER BY clause.")
        End If
        ' Each comma-separated item is one sort key; an empty string or a trailing comma leaves an
        ' item with no words, which the length check below rejects.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Spaces and tabs both separate words, and RemoveEmptyEntries lets several blanks sit
            ' between the column and the direction.
            Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Each item must be a column alone or a column followed by one direction; "Zone ASC X"
            ' has three words and is rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' Brackets are removed only when something lies between them, so "[Zone]" becomes
            ' "Zone" while "[]" stays as it is and fails the lookup.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' Matching ignores case but needs the whole name, so a table-qualified name such as
            ' "p.Zone" or any expression finds no match; Array.Find returns Nothing in that case.
            Dim strMatch As String = Array.Find(m_astrOrderColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid ORDER BY column: " & astrParts(0))
            End If
            ' The column is written from the list rather than from the input, so the SQL always
            ' carries the listed spelling in brackets.
            Dim strItemSQL As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' The direction is upper-cased before the check and written upper-cased, so "desc"
                ' ends up as "DESC"; when no direction is given the server's default ascending
                ' order applies.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ApplicationException("Invalid ORDER BY direction: " & astrParts(1))
                End If
                strItemSQL &= " " & strDirection
            End If
            slstItems.Add(strItemSQL)
        Next

        ' Keys keep the caller's order, joined with ", ", so the first key sorts first.
        Return Join(slstItems.ToArray, ", ")

    End Function

#End Region

#End Region

End Class
