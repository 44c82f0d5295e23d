' Reads rows of the PreDrilling table, always the same twelve columns, into the typed data set
' clsDsPreDrilling or a single clsDrPreDrilling row. The parameter-array overloads turn each
' SqlParameter's name, minus its '@', into a column condition joined with AND, and bind those same
' parameter objects to the command, so parameter names must match column names. The sort variants
' append an ORDER BY clause that BuildOrderBy rebuilds from a fixed column list, so caller text
' never reaches the SQL. The data-set methods open and close their own connection from
' g_strConnectionString, while GetDataRow works on a connection the caller supplies. Any failure
' other than a thread abort is rethrown as an ApplicationException that keeps the original as its
' inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPreDrilling

#Region "Select Methods"

    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                ' The check runs before any connection is opened, and it keeps each SQL
                ' placeholder identical to the name the parameter is bound under. Trim removes '@'
                ' characters from both ends of the name when it builds the column name.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The WHERE keyword is added only when there is at least one condition, so an empty
            ' parameter array produces valid SQL.
            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")

            ' The Using block disposes the connection even when Fill throws; the explicit Close
            ' further down is reached only on success.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's own SqlParameter objects are attached here. ADO.NET lets a
                    ' parameter belong to only one collection, so each call needs fresh parameter
                    ' objects.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        ' Fill loads the rows into the data set's table named "PreDrilling". The
                        ' adapter and command are disposed when their blocks end, but the returned
                        ' data set is not.
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetDataSet = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter-array GetDataSet and also sorts the result. strOrderBy is never
    ''' inserted directly: BuildOrderBy validates it, so "zone desc, PileNumber" becomes "[Zone]
    ''' DESC, [PileNumber]". An empty or invalid sort string throws, and the outer Catch wraps that
    ''' error again.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            ' ORDER BY has to follow the WHERE clause, so it is appended only after the filter has
            ' been built.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetDataSetSort = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice depends on the runtime type of Value, not on SqlDbType. A Guid, a
                ' number, Nothing or DBNull takes the "=" branch.
                If TypeOf (spParam.Value) Is [String] Then
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetDataSetLike = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataSetLike with the validated ORDER BY clause of
    ''' GetDataSetSort.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf (spParam.Value) Is [String] Then
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")
            ' The sort clause is added after the mixed LIKE and "=" conditions, and BuildOrderBy
            ' checks it the same way as in the other sort variants.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetDataSetLikeSort = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetches the rows whose PreDrillingID equals the given Guid. The filter is fixed, so no
    ''' column name comes from the caller, and AddWithValue types the parameter from the Guid value.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal guidPreDrillingID As Guid) As clsDsPreDrilling
        Try
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetDataSet = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The sort string comes first in this overload's parameters; otherwise it runs the same Guid
    ''' filter as GetDataSet(Guid) with a BuildOrderBy clause appended.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidPreDrillingID As Guid) As clsDsPreDrilling
        Try
            ' BuildOrderBy runs while the SQL string is being built, before any connection opens,
            ' so an invalid sort string fails without touching the database.
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID ORDER BY " & BuildOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetDataSetSort = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet(Guid) and returns the same data set type; the only
    ''' difference is the method name in the wrapped error message.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal guidPreDrillingID As Guid) As clsDsPreDrilling
        Try
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetRecord = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetRecord: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same filter as the parameter-array GetDataSet: each parameter becomes an "="
    ''' condition on the column it names, and the conditions are joined with AND.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetRecord = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetRecord: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same LIKE-or-equality filter as GetDataSetLike; only the error message prefix
    ''' differs.
    ''' </summary>
    Public Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf (spParam.Value) Is [String] Then
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsPreDrilling
                        sdaAdapter.Fill(dsDataSet, "PreDrilling")
                        GetRecordLike = dsDataSet
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetRecord: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole table with no filter and no ORDER BY, and returns the first row the server
    ''' sends, or Nothing when the table is empty. The caller owns the connection, which is neither
    ''' opened nor closed here. Fill opens a closed connection and closes it again afterwards, and
    ''' leaves an already open connection open.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDBPreDrilling.clsDrPreDrilling
        ' The result starts as Nothing, so an empty table, or any path that assigns nothing,
        ' returns Nothing instead of a row.
        GetDataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDBPreDrilling.clsDtPreDrilling
                        sdaAdapter.Fill(dtDataTable)
                        ' The typed table is expected to create clsDrPreDrilling rows. If the cast
                        ' fails, the resulting InvalidCastException is wrapped like any other
                        ' error.
                        If dtDataTable.Rows.Count > 0 Then GetDataRow = DirectCast(dtDataTable.Rows(0), clsDBPreDrilling.clsDrPreDrilling)
                    End Using
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the caller's connection and the same "=" filter-building as GetDataSet. It returns the
    ''' first matching row, or Nothing if no row matches; without an ORDER BY, the row chosen among
    ''' several matches is up to the server.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBPreDrilling.clsDrPreDrilling
        GetDataRow = Nothing

        Try
            Dim alstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Dim spParam As SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alstrWhere.Count > 0 Then strSQL &= " WHERE " & Join(alstrWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters join this command's collection, so objects already attached to
                ' another command cannot be passed in here.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDBPreDrilling.clsDtPreDrilling
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then GetDataRow = DirectCast(dtDataTable.Rows(0), clsDBPreDrilling.clsDrPreDrilling)
                    End Using
                End Using
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPreDrilling.GetDataRow: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Turns a comma-separated sort expression into SQL using only the known column names and ASC
    ''' or DESC. For example, " [zone] desc , pilenumber" splits into "[zone] desc" and
    ''' "pilenumber". The brackets are stripped and "zone" matches "Zone", which gives "[Zone] DESC,
    ''' [PileNumber]".
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim astrColumns() As String = {"PreDrillingID", "LocationID", "PileNumber", "RigNo", "TargetDepth", "ActualDepth", "AugerDiameter", "Spoil", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}
        Dim alstrTerms As New List(Of String)

        ' A null strOrderBy fails on Split, and the caller's Catch wraps that error. A trailing or
        ' doubled comma produces an empty term, which the length check below rejects.
        For Each strTerm As String In strOrderBy.Split(","c)
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each term must be a column alone or a column followed by one direction. An empty
            ' string fails here, and so does "Zone DESC extra".
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            Dim strColumn As String = astrParts(0)
            ' Brackets are removed only when both are present around at least one character. "[]"
            ' or "[Zone" stays as it is and then fails the column lookup.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)

            Dim strMatch As String = Nothing
            For Each strKnown As String In astrColumns
                ' The comparison ignores case, and the canonical spelling from the list is what
                ' gets kept. The loop does not stop early, but the names are distinct, so at most
                ' one can match.
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then strMatch = strKnown
            Next
            If strMatch Is Nothing Then Throw New ApplicationException("Invalid sort column: " & astrParts(0))

            ' Only the canonical name from the list, wrapped in brackets, is emitted, never the
            ' caller's own text.
            Dim strSql As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' The direction is upper-cased first, so "desc" is accepted and written as "DESC".
                ' When the direction is left out, the server's default ascending order applies.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                strSql &= " " & strDirection
            End If
            alstrTerms.Add(strSql)
        Next

        ' Terms keep the order the caller gave them, so the first term is the primary sort key.
        Return Join(alstrTerms.ToArray, ", ")
    End Function

#End Region '"Select Methods

End Class
