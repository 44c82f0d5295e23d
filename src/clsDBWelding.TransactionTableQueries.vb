' Reads rows of the Welding table into typed ADO.NET containers over a caller-supplied
' SqlConnection and SqlTransaction, returning a single clsDrWelding row, a clsDtWelding table or a
' clsDsWelding set. Every method sends one SELECT with the same fixed column list. The query can
' be narrowed by a WeldingID or by caller SqlParameters that become WHERE conditions, and ordered
' by a caller sort string that is first checked against a pattern. The caller's connection and
' transaction go straight into each SqlCommand, so reads run inside whatever transaction the
' caller holds, and the class keeps no state between calls. Any error other than
' ThreadAbortException, including the class's own validation errors, reaches the caller as an
' ApplicationException with the underlying exception as InnerException.
Partial Friend NotInheritable Class clsDBWelding


#Region " GetDataRow() Method "

    ''' <summary>
    ''' Returns a clsDrWelding populated with the first row returned from the database.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidWeldingID As Guid) As clsDrWelding
        ' Stays Nothing unless a row comes back, so an unknown ID gives Nothing rather than an
        ' exception.
        Dim drItem As clsDrWelding = Nothing

        Try
            Dim strSql As String
            ' The same column list appears in every query of this class; a change made to one
            ' query and not the others makes the methods return differently shaped rows.
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            ' The command is enlisted in the caller's transaction, because SqlClient refuses a
            ' command without it while the connection has a pending local transaction; passing
            ' Nothing works when no transaction is open.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                ' Fill opens a closed connection itself and closes it again afterwards, so a
                ' closed connection works here when no transaction is passed.
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtWelding
                        Call daAdapter.Fill(dtTable)
                        ' With zero rows the method falls through and returns the Nothing set
                        ' above; with several rows only the first one in result order is kept.
                        If (dtTable.Rows.Count > 0) Then
                            ' The cast relies on clsDtWelding producing clsDrWelding rows, and a
                            ' failed cast is wrapped by the handler below. The row stays reachable
                            ' through drItem after the table's Using block ends.
                            drItem = CType(dtTable.Rows(0), clsDrWelding)
                        End If
                    End Using
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            ' Rethrown unchanged so a thread abort is not disguised as a data error; the runtime
            ' would raise it again at the end of the Catch in any case.
            Throw

        Catch ex As Exception
            ' Prefixes the method and table name and keeps the original exception as
            ' InnerException, so SQL Server's own message is still available to the caller.
            Throw New ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return drItem
    End Function

#End Region   ' GetDataRow() Method


#Region " GetDataTable() Method "

    ''' <summary>
    ''' Returns a clsDtWelding instance populated with ALL records from the database table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtWelding
        Dim strSql As String

        Try
            ' No WHERE and no ORDER BY, so every row is returned in whatever order the server
            ' produces.
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Not in a Using block because the caller takes ownership of the returned
                    ' table.
                    Dim dtTable As New clsDtWelding
                    Call daAdapter.Fill(dtTable)
                    ' Returning from inside the Using blocks disposes the adapter and then the
                    ' command before the caller receives the table.
                    Return dtTable
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Same wrapping as in GetDataRow, so callers can handle every read failure of this
            ' class as one exception type.
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance populated with ALL records from the database table.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtWelding
        Dim strSql As String
        Try
            ' The sort text is pasted into the SQL and cannot be sent as a parameter, so it is
            ' checked first. Only column names with an optional ASC or DESC, separated by
            ' commas, pass. "[PileNumber] DESC, [PipeNumber]" is accepted, while quotes,
            ' semicolons, parentheses and dashes are rejected before any query is built.
            If (Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$")) Then
                ' This is thrown inside the Try, so the general Catch below wraps it again and the
                ' caller sees an ApplicationException whose InnerException carries this message.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"
            ' Null, empty and whitespace-only strings pass the pattern, because its whole body is
            ' optional, and are skipped here, leaving the rows unordered. For example,
            ' "[PipeNumber] DESC" gives "... FROM [Welding] ORDER BY [PipeNumber] DESC". A
            ' well-formed name that is not a column passes the pattern, and SQL Server then
            ' rejects it, which the handler below wraps.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding
                    Call daAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance containing records from the table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtWelding

        Try
            ' Holds one condition per parameter; they are joined with AND once the loop ends.
            Dim alsWheres As New Generic.List(Of String)

            Dim strSql As String
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Called with no parameters, the array is empty, the loop does nothing, no WHERE is
            ' added and every row is returned, just as the first GetDataTable overload does.
            For Each spParameter As SqlClient.SqlParameter In aspParams
                ' Each name must begin with "@" because the same name serves both as the SQL
                ' placeholder and, with the "@" removed, as the column name.
                If (Not spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Trim removes "@" from both ends, so "@PileNumber" becomes "[PileNumber] =
                ' @PileNumber". Parameter names therefore have to match Welding column names
                ' exactly, or SQL Server rejects the query.
                alsWheres.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            ' Two parameters @PileNumber and @PipeNumber give " WHERE [PileNumber] = @PileNumber
            ' AND [PipeNumber] = @PipeNumber"; conditions are only ever combined with AND.
            If (alsWheres.Count > 0) Then strSql &= " WHERE " & Join(alsWheres.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' The caller's own parameter objects are attached, and each is bound to the
                ' placeholder of the same name built above.
                scCommand.Parameters.AddRange(aspParams)   ' Parameters to filter on

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding                                 ' Table to fill
                    Call daAdapter.Fill(dtTable)                                    ' Perform SELECT on database
                    Return dtTable                                                  ' Return the filled table
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance containing records from the table.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtWelding

        Try
            Dim alsWheres As New Generic.List(Of String)

            Dim strSql As String
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' Builds the WHERE conditions exactly as the unsorted parameter overload does, with
            ' the same "@" rule and the same AND joining.
            For Each spParameter As SqlClient.SqlParameter In aspParams
                If (Not spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                alsWheres.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            ' WHERE is appended before ORDER BY because SQL requires the clauses in that order.
            If (alsWheres.Count > 0) Then strSql &= " WHERE " & Join(alsWheres.ToArray, " AND ")

            ' Same sort-string check as the first GetDataTableSort overload. It runs after the
            ' WHERE text is built but before any command exists, so a rejected sort string never
            ' reaches the server.
            If (Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$")) Then
                ' Caught by the general handler below and wrapped a second time, as in the first
                ' sort overload.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' With @LocationID and "[StartDate] DESC" the text ends "... WHERE [LocationID] =
            ' @LocationID ORDER BY [StartDate] DESC".
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)   ' Parameters to filter on

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding                                 ' Table to fill
                    Call daAdapter.Fill(dtTable)                                    ' Perform SELECT on database
                    Return dtTable                                                  ' Return the filled table
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance containing records from the table.
    ''' String parameters are matched with LIKE, all others with =.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtWelding

        Try
            Dim alsWheres As New Generic.List(Of String)

            Dim strSql As String
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            For Each spParameter As SqlClient.SqlParameter In aspParams
                If (Not spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' The operator is chosen by the runtime type of Value. A String uses LIKE, so the
                ' caller's wildcards apply: "@PileNumber" set to "P1%" matches every pile number
                ' starting with P1, while a string with no % or _ behaves like an exact match.
                If (TypeOf spParameter.Value Is String) Then
                    alsWheres.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    ' Numbers, Guids, Booleans, dates and DBNull all take "=". A DBNull value
                    ' compares to NULL, which matches no row under SQL Server's default ANSI_NULLS
                    ' setting.
                    alsWheres.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            ' Joined with AND as in the other parameter overloads; mixed LIKE and "=" conditions
            ' must all hold for a row to be returned.
            If (alsWheres.Count > 0) Then strSql &= " WHERE " & Join(alsWheres.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)   ' Parameters to filter on

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding                                 ' Table to fill
                    Call daAdapter.Fill(dtTable)                                    ' Perform SELECT on database
                    Return dtTable                                                  ' Return the filled table
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance containing records from the table.
    ''' String parameters are matched with LIKE, all others with =.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtWelding

        Try
            Dim alsWheres As New Generic.List(Of String)

            Dim strSql As String
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            For Each spParameter As SqlClient.SqlParameter In aspParams
                If (Not spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Same choice as in GetDataTableLike: a String value gets LIKE with the caller's
                ' wildcards, and any other value gets "=".
                If (TypeOf spParameter.Value Is String) Then
                    alsWheres.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    alsWheres.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            ' The WHERE text is complete before the sort string is checked and appended.
            If (alsWheres.Count > 0) Then strSql &= " WHERE " & Join(alsWheres.ToArray, " AND ")

            ' Same pattern as the other sort overloads; null or blank input passes and leaves the
            ' result unordered.
            If (Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$")) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' "[PileNumber], [PipeNumber] DESC" sorts by pile number ascending, then by pipe
            ' number descending within each pile, because a column without ASC or DESC sorts
            ' ascending.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)   ' Parameters to filter on

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding                                 ' Table to fill
                    Call daAdapter.Fill(dtTable)                                    ' Perform SELECT on database
                    Return dtTable                                                  ' Return the filled table
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance containing records from the table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidWeldingID As Guid) As clsDtWelding
        Dim strSql As String

        Try
            ' Same query as GetDataRow, but the whole filled table is returned, so an unknown ID
            ' gives an empty table rather than Nothing.
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' Sent as a typed uniqueidentifier parameter, as in GetDataRow.
                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding
                    Call daAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDtWelding instance containing records from the table.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidWeldingID As Guid) As clsDtWelding
        Dim strSql As String

        Try
            ' Checked before the query text is built, as in the first sort overload, so a rejected
            ' string fails before any SQL exists.
            If (Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$")) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding] WHERE [WeldingID] = @WeldingID"
            ' ORDER BY follows the WeldingID condition and orders only the rows that condition
            ' returns.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtTable As New clsDtWelding
                    Call daAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetDataTable: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

#End Region   ' GetDataTable() Method


#Region " GetDataSet() Method "

    ''' <summary>
    ''' Returns a clsDsWelding instance populated with ALL records from the database table.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDsWelding
        Dim strSql As String
        Try
            strSql = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Not disposed here; the caller owns the returned set.
                    Dim dsDataSet As New clsDsWelding
                    ' Fill with the source table name "Welding" loads the rows into the set's
                    ' table of that name, creating that table if clsDsWelding does not already
                    ' define one, so callers read them from Tables("Welding").
                    Call daAdapter.Fill(dsDataSet, "Welding")
                    Return dsDataSet
                End Using
            End Using

        Catch threadEx As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Uses its own method name in the message; the original exception is kept as
            ' InnerException.
            Throw New ApplicationException("clsDBWelding.GetDataSet: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

#End Region   ' GetDataSet() Method

End Class
