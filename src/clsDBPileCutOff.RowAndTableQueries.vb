' Builds and runs SQL against the PileCutOff table, returning single typed rows, whole typed
' tables, or applying a partial update by key. Filters come in as SqlParameter objects whose names
' double as column names: each "@Name" becomes "[Name] = @Name" (or LIKE for string values in the
' Like variants), joined with AND, and the same parameters are then bound to the command. Sorting
' text passes through BuildOrderBy, which admits only the column names listed in
' s_astrSortColumns. Read methods open and close their own connection from g_strConnectionString,
' while Update runs on a connection and transaction supplied by the caller. Every method except
' BuildOrderBy wraps failures in an ApplicationException carrying the inner exception.
Partial Friend NotInheritable Class clsDBPileCutOff

    ''' <summary>
    ''' Allowed sort columns in their canonical casing; BuildOrderBy copies names from here into the
    ''' SQL text rather than the caller's spelling, so a column added to the table must be added
    ''' here before it can be sorted on.
    ''' </summary>
    Private Shared ReadOnly s_astrSortColumns As String() = {"PileCutOffID", "LocationID", "PileNumber", "CutOffLevelAboveSite", "CutOffLevelAbovePlatform", "MarkedLevelOnPile", "ExpectedOffCutLength", "ActualOffCutLength", "ExpectedNActLengthMatch", "MarkedPileNoOnOffCut", "CutOffBy", "CutOffDate", "CreatedDate", "ModifiedDate", "TypeOfCut", "FinalCut", "PlugDepthFromTOL", "Comment"}

    ''' <summary>
    ''' Turns a caller's sort list into an ORDER BY body, e.g. "pilenumber desc, [CreatedDate]"
    ''' splits on commas into "pilenumber desc" and " [CreatedDate]", matches PileNumber and
    ''' CreatedDate case-insensitively, and returns "[PileNumber] DESC, [CreatedDate]"; any item it
    ''' cannot parse throws ArgumentException.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' Nothing is rejected here because Split on a null string would otherwise raise a less
        ' descriptive NullReferenceException.
        If strOrderBy Is Nothing Then
            Throw New ArgumentException("Sort order missing.")
        End If
        Dim listItems As New List(Of String)
        ' An empty input or a stray comma such as "PileNumber," produces an empty item, which
        ' splits into zero parts below and is rejected.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Spaces and tabs both separate the column from its direction, and RemoveEmptyEntries
            ' lets several blanks sit between them, so "PileNumber   ASC" is still two parts.
            Dim astrParts As String() = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Only "column" or "column direction" is accepted; three tokens such as "PileNumber
            ' DESC x" fail.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' Strips one pair of square brackets so "[PileNumber]" matches the list; "[]" has
            ' length 2, stays as is and then fails the lookup.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            Dim strMatch As String = Nothing
            ' Linear search over the allowed names; the first case-insensitive match supplies the
            ' spelling used in the output.
            For Each strKnown As String In s_astrSortColumns
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                    strMatch = strKnown
                    Exit For
                End If
            Next
            ' The error reports the token as the caller wrote it, brackets included, not the
            ' stripped form.
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid sort column: " & astrParts(0))
            End If
            Dim strDirection As String = ""
            ' With no direction token nothing is appended, leaving the database's default
            ' ascending order.
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            ' The matched name is rebracketed so every column in the result is quoted the same way
            ' regardless of input.
            listItems.Add("[" & strMatch & "]" & strDirection)
        Next
        Return String.Join(", ", listItems.ToArray)
    End Function

    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPileCutOffID As Guid, ByVal ParamArray aspParams As SqlClient.SqlParameter())
        Dim listUpdates As New List(Of String)
        Dim strSQL As String
        Try

            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name without "@" could not be stripped into a column name and would not match
                ' its placeholder, so it is refused before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes the leading "@" to get the column name, which is placed in
                ' brackets in the SQL text; the value itself is only ever bound, never
                ' concatenated.
                listUpdates.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The key column is always filtered by the separate @PileCutOffID parameter, so
            ' callers pass only the columns to change.
            strSQL = "UPDATE [PileCutOff] SET " & String.Join(", ", listUpdates.ToArray) & " WHERE [PileCutOffID] = @PileCutOffID"

            Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound with an explicit uniqueidentifier type before the caller's
                ' parameters are appended.
                cmdToExecute.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID
                cmdToExecute.Parameters.AddRange(aspParams)
                ' The affected-row count is discarded, so a key that matches no row completes
                ' without error and leaves the table unchanged.
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch error_ As Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged so they are not wrapped with the other errors
            ' below.
            Throw
        Catch error_ As Exception
            ' All other failures, including the missing "@" check above, surface as
            ' ApplicationException with the original kept as InnerException.
            Throw New ApplicationException("clsDBPileCutOff.Update: Error updating record in table ""PileCutOff"": " & error_.Message, error_)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row of an unfiltered, unordered SELECT, or Nothing when the table is
    ''' empty; with no ORDER BY, which row comes first is left to the database.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrPileCutOff
        Dim drReturn As clsDrPileCutOff = Nothing
        Dim strSQL As String
        Try
            ' The column list here is repeated in every read method and must match the columns
            ' clsDtPileCutOff expects to fill.
            strSQL = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtData As New clsDtPileCutOff
                            sdaAdapter.Fill(dtData)
                            ' The DirectCast relies on clsDtPileCutOff producing clsDrPileCutOff
                            ' rows; only the first row is kept even if more were read.
                            If (dtData.Rows.Count > 0) Then
                                drReturn = DirectCast(dtData.Rows(0), clsDrPileCutOff)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        ' Stays Nothing when no rows were read, so callers must test for Nothing before using the
        ' result.
        Return drReturn
    End Function

    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrPileCutOff
        Dim drReturn As clsDrPileCutOff = Nothing
        Try
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes "@" from both ends of the name, unlike the TrimStart used in
                ' Update.
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Without this check an empty parameter list would leave a dangling " WHERE " and
            ' invalid SQL.
            If listWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The same parameter objects that named the columns are bound here, so each
                    ' placeholder in the WHERE text has a matching value.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtData As New clsDtPileCutOff
                            sdaAdapter.Fill(dtData)
                            ' Several matching rows are possible when the filters do not include
                            ' the key; only the first one read is returned.
                            If (dtData.Rows.Count > 0) Then
                                drReturn = DirectCast(dtData.Rows(0), clsDrPileCutOff)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return drReturn
    End Function

    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrPileCutOff
        Dim drReturn As clsDrPileCutOff = Nothing
        Try
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice rests on the runtime type of Value, not on the parameter's SqlDbType,
                ' so a string set into Value always uses LIKE.
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-strings, including Nothing and DBNull.Value, use "="; with SQL Server's
                    ' default ANSI_NULLS a DBNull value compared this way matches no rows.
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If listWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtData As New clsDtPileCutOff
                            sdaAdapter.Fill(dtData)
                            If (dtData.Rows.Count > 0) Then
                                drReturn = DirectCast(dtData.Rows(0), clsDrPileCutOff)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return drReturn
    End Function

    ''' <summary>
    ''' Looks up a single record by its key; returns Nothing when no row has that PileCutOffID.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal guidPileCutOffID As Guid) As clsDrPileCutOff
        Dim drReturn As clsDrPileCutOff = Nothing
        Dim strSQL As String
        Try
            strSQL = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers uniqueidentifier from the Guid, matching the explicitly
                    ' typed key in Update.
                    cmdToExecute.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtData As New clsDtPileCutOff
                            sdaAdapter.Fill(dtData)
                            If (dtData.Rows.Count > 0) Then
                                drReturn = DirectCast(dtData.Rows(0), clsDrPileCutOff)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return drReturn
    End Function

    ''' <summary>
    ''' Reads every row of the table, unfiltered and in no set order, into a new typed table that
    ''' the caller owns.
    ''' </summary>
    Public Shared Overloads Function GetDataTable() As clsDtPileCutOff
        Dim dtData As clsDtPileCutOff
        Dim strSQL As String
        Try
            strSQL = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        ' Unlike the single-row methods, the table is created outside a Using
                        ' block because it is handed back to the caller.
                        dtData = New clsDtPileCutOff
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        ' The table is always assigned when this line is reached, since any earlier failure leaves
        ' by the throw in the catch block.
        Return dtData
    End Function

    ''' <summary>
    ''' Reads all rows sorted by strOrderBy, which BuildOrderBy validates while the SQL string is
    ''' built, before any connection is opened.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPileCutOff
        Dim dtData As clsDtPileCutOff
        Dim strSQL As String
        Try
            ' An invalid sort list makes BuildOrderBy throw ArgumentException here, which the
            ' catch below wraps in ApplicationException.
            strSQL = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] ORDER BY " & BuildOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtData = New clsDtPileCutOff
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter as an equality filter joined with AND; no
    ''' parameters returns the whole table.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtPileCutOff
        Dim dtData As clsDtPileCutOff
        Try
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name as given and is not checked
                ' against s_astrSortColumns; an unknown name fails only when the database runs the
                ' query.
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If listWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtData = New clsDtPileCutOff
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Combines equality filtering with validated sorting; the WHERE clause must precede ORDER BY,
    ''' so the sort is appended only after the filters.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtPileCutOff
        Dim dtData As clsDtPileCutOff
        Try
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If listWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
            End If

            ' Validating the sort after building the filters means an empty parameter list still
            ' yields valid SQL, e.g. "... FROM [PileCutOff] ORDER BY [PileNumber]".
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtData = New clsDtPileCutOff
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Table-returning counterpart of GetDataRowLike: string values filter with LIKE, all other
    ''' values with "=", and every condition is joined with AND.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtPileCutOff
        Dim dtData As clsDtPileCutOff
        Try
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value without wildcards still goes through LIKE, which then behaves
                ' like an equality match apart from any % or _ characters inside it.
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, dates, Guids and booleans keep exact matching even when mixed with
                    ' LIKE conditions in the same call.
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If listWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtData = New clsDtPileCutOff
                        sdaAdapter.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch error_ As Threading.ThreadAbortException
            Throw
        Catch error_ As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & error_.Message, error_)
        End Try
        Return dtData
    End Function

End Class
