' Reads rows of the PileReStrike table into a new typed DataSet, or a single typed row, over a
' SqlConnection the caller supplies. Every method runs the same thirteen-column SELECT. Some add a
' WHERE clause built from the names of the SqlParameters passed in, and some add an ORDER BY
' string after checking it against a pattern. The result is filled by a SqlDataAdapter, which
' opens and closes the connection itself if it is closed. Any failure except ThreadAbortException
' is rethrown as an ApplicationException that keeps the original as InnerException, so callers see
' only one exception type.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileReStrike

#Region "Typed DataSet"

    ''' <summary>
    ''' Returns every row of the table, in whatever order the server produces them.
    ''' </summary>
    Public Shared Function [GetDataSet](ByVal scConnection As SqlConnection) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    ' Naming the source table "PileReStrike" sends the rows into the DataSet's
                    ' table of that name rather than a default "Table".
                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            ' Rethrowing here, before the general handler below, keeps a thread abort from being
            ' wrapped like an ordinary data error.
            Throw
        Catch eExc As Exception
            ' The message prefixes the failing table, and the original exception travels as
            ' InnerException so its SqlException details stay available.
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        ' dsDataSet is only assigned inside the Using blocks, and every failure leaves by a throw,
        ' so reaching this line means Fill completed.
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Same as the unfiltered GetDataSet, but with a caller-supplied ORDER BY text that must first
    ''' pass the pattern check.
    ''' </summary>
    Public Shared Function [GetDataSetSort](ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            ' Only column names with an optional ASC or DESC, separated by commas, pass,
            ' so "[PileNumber] DESC, [Zone]" is accepted but quotes, semicolons, hyphens and
            ' parentheses are not. Nothing or an empty string also passes and leaves a bare ORDER
            ' BY, which SQL Server rejects, so the caller gets the wrapped error.
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' This throw is inside the Try, so it is caught by the general handler and reaches
                ' the caller wrapped a second time, with this message embedded in the outer one.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            ' Nothing, an empty string or a whitespace-only string adds no ORDER BY, so the rows
            ' come back unsorted. The text is appended as written, which is why it is
            ' pattern-checked first.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Filters by equality on one column per parameter, with the column taken from the parameter
    ''' name and the conditions joined by AND. With no parameters it returns every row, as the
    ''' unfiltered overload does.
    ''' </summary>
    Public Shared Function [GetDataSet](ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim lst_strWhere As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                ' Parameter names double as SQL placeholders, so each must begin with "@". A name
                ' without it fails the whole call before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes "@" from both ends of the name, so "@Zone" yields the condition
                ' "[Zone] = @Zone". Two parameters "@Zone" and "@IsActive" give "WHERE [Zone] =
                ' @Zone AND [IsActive] = @IsActive".
                lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If (lst_strWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(lst_strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's own SqlParameter objects are attached, so their names must match
                ' the placeholders built in the loop above.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Combines the equality filter of the ParamArray overload with a checked ORDER BY.
    ''' </summary>
    Public Shared Function [GetDataSetSort](ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim lst_strWhere As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If (lst_strWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(lst_strWhere.ToArray, " AND ")
            End If
            ' The ORDER BY is checked only after the WHERE text is built. Either check can throw
            ' before the command is created.
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            ' ORDER BY is appended after WHERE because SQL Server requires the clauses in that
            ' order.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    Public Shared Function [GetDataSetLike](ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim lst_strWhere As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice rests on the runtime type of Value. A Guid, a number, a date, DBNull
                ' or Nothing is not a String, so it falls through to "=".
                If (TypeOf spParam.Value Is String) Then
                    lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values keep exact matching, so a mix such as "@OperatorName" =
                    ' "Sm%" and "@IsActive" = True gives "[OperatorName] LIKE @OperatorName AND
                    ' [IsActive] = @IsActive".
                    lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If (lst_strWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(lst_strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Combines the LIKE/equality filter of GetDataSetLike with a checked ORDER BY.
    ''' </summary>
    Public Shared Function [GetDataSetLikeSort](ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim lst_strWhere As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If (TypeOf spParam.Value Is String) Then
                    lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If (lst_strWhere.Count > 0) Then
                ' WHERE is added only when at least one parameter was passed. With none, the query
                ' covers the whole table before sorting.
                strSQL &= " WHERE " & Join(lst_strWhere.ToArray, " AND ")
            End If
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            ' Sorting comes last so that it follows the optional WHERE clause.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Returns the rows whose PileReStrikeID equals the given Guid, in a full DataSet rather than a
    ''' single row.
    ''' </summary>
    Public Shared Function [GetDataSet](ByVal scConnection As SqlConnection, ByVal guidPileReStrikeID As Guid) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid value, so the placeholder is sent
                ' as uniqueidentifier.
                scCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' The Guid filter is fixed in the SQL text, so a valid ORDER BY is placed after it. An empty
    ''' order string leaves the Guid query unchanged.
    ''' </summary>
    Public Shared Function [GetDataSetSort](ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPileReStrikeID As Guid) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"
            ' The pattern check above has already passed, so only a non-blank order string is
            ' appended.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataSet: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Runs the same Guid-filtered query as GetDataSet(scConnection, guid). Only the method name in
    ''' the wrapped error message differs.
    ''' </summary>
    Public Shared Function [GetRecord](ByVal scConnection As SqlConnection, ByVal guidPileReStrikeID As Guid) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    ' Fill returns the number of rows loaded, but that count is ignored. Callers
                    ' must check the table's row count to tell "not found" from "found".
                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetRecord: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Applies the same equality-per-parameter WHERE as GetDataSet. It returns every matching row,
    ''' not just one.
    ''' </summary>
    Public Shared Function [GetRecord](ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim lst_strWhere As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Each condition pairs the bracketed column with its placeholder, so "@PileNumber"
                ' yields "[PileNumber] = @PileNumber".
                lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If (lst_strWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(lst_strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetRecord: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function
    ''' <summary>
    ''' Record-named counterpart of GetDataSetLike. String values use LIKE and all other values use
    ''' "=", and every matching row is returned.
    ''' </summary>
    Public Shared Function [GetRecordLike](ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileReStrike
        Dim dsDataSet As clsDsPileReStrike
        Try
            Dim lst_strWhere As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The same runtime String test decides LIKE versus "=" here as in GetDataSetLike.
                If (TypeOf spParam.Value Is String) Then
                    lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lst_strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If (lst_strWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(lst_strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New clsDsPileReStrike

                    sdaAdapter.Fill(dsDataSet, "PileReStrike")
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetRecord: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        Return dsDataSet
    End Function
    ''' <summary>
    ''' Runs the unfiltered SELECT inside the given transaction and returns the first row loaded, or
    ''' Nothing when the table is empty.
    ''' </summary>
    Public Shared Function [GetDataRow](ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBPileReStrike.clsDrPileReStrike
        Dim drReturn As clsDBPileReStrike.clsDrPileReStrike = Nothing
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"

            ' The transaction is passed to the command because SQL Server rejects a command run on
            ' a connection with a pending transaction unless the command is enlisted in it.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDBPileReStrike.clsDtPileReStrike
                        ' Fill without a table name loads straight into this typed table, with no
                        ' DataSet involved.
                        sdaAdapter.Fill(dtTable)

                        ' An empty result skips the assignment, so drReturn keeps its initial
                        ' Nothing.
                        If (dtTable.Rows.Count > 0) Then
                            ' There is no ORDER BY, so the row returned is whichever one the
                            ' server sent first, and repeated calls need not pick the same row.
                            drReturn = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch eExc As System.Threading.ThreadAbortException
            Throw
        Catch eExc As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: Error retrieving data from table ""PileReStrike"": " & eExc.Message, eExc)
        End Try

        ' When the query fails, this line is not reached and the wrapped exception is thrown
        ' instead. Nothing is returned only when the query succeeds and finds no rows.
        Return drReturn
    End Function

#End Region

End Class
