' Reads rows of the PileCutOff table through ADO.NET and returns them as a filled data set, a
' single row or a data table. Every method selects the same eighteen columns and differs only in
' how the WHERE and ORDER BY parts are formed: a fixed match on PileCutOffID, one equality or LIKE
' condition per SqlParameter (whose name without its '@' is taken as the column name), or a sort
' expression checked against a pattern. Results are loaded by SqlDataAdapter.Fill, which opens a
' closed connection for the fill and closes it again. Methods that take a SqlTransaction enlist
' their command in it, so they can run on a connection with an open local transaction; GetRecord
' and GetRecordLike cannot. Any failure other than a thread abort is rethrown as an
' ApplicationException naming the method and carrying the original as InnerException, including
' the argument checks raised inside each Try.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileCutOff

#Region "GetRecord"

    ''' <summary>
    ''' Returns a data set holding the PileCutOff row whose key equals guidPileCutOffID, in a table
    ''' named "PileCutOff". When no row matches, that table is empty; the result is not Nothing. The
    ''' command has no transaction, so on a connection with a pending local transaction SqlCommand
    ''' refuses to run it, and that error arrives wrapped.
    ''' </summary>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                               ByVal guidPileCutOffID As Guid) As clsDsPileCutOff

        Try
            ' The key is bound as a parameter rather than spliced into the text, so the statement
            ' text is identical for every id.
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff] " & _
                                  "WHERE [PileCutOffID] = @PileCutOffID"

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers a uniqueidentifier parameter from the Guid value.
                scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPileCutOff()
                    ' Fill opens the connection if it is closed and closes it afterwards; a
                    ' connection the caller already opened is left open. Rows go into the data set
                    ' table named "PileCutOff", which is created if the data set does not already
                    ' define it.
                    daAdapter.Fill(dsDataSet, "PileCutOff")
                    Return dsDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not disguised as a data error; every
            ' other exception, including the ApplicationException raised by the argument checks
            ' inside this Try, is wrapped below.
            Throw
        Catch ex As Exception
            ' The new message puts the method and table name before the inner message, and the
            ' original exception stays as InnerException with its stack trace.
            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCutOff

        Try
            Dim strWhereClause As New List(Of String)
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            ' An explicit Nothing passed for the ParamArray makes this loop throw, and that
            ' failure is wrapped like any other; calling with no parameters passes an empty array
            ' and skips the loop.
            For Each spParameter As SqlParameter In aspParams
                ' The leading '@' is required because the same name serves as the placeholder in
                ' the SQL text and, once stripped, as the column name.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim("@") strips '@' from both ends, so "@PileNumber" yields the column
                ' [PileNumber]. The brackets let column names containing spaces parse.
                strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next

            ' Without this guard, a call with no parameters would leave a dangling " WHERE " and
            ' cause a syntax error.
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' AddRange attaches the caller's own parameter objects. A SqlParameter that
                ' another command's collection already holds is refused, so each call needs
                ' parameter objects that are not attached elsewhere.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPileCutOff()
                    daAdapter.Fill(dsDataSet, "PileCutOff")
                    Return dsDataSet
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

    Public Overloads Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCutOff

        Try
            Dim strWhereClause As New List(Of String)
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The branch depends on the runtime type of Value, not on DbType. A Guid, number
                ' or date keeps "=", and so does a Value of Nothing or DBNull; under the default
                ' ANSI_NULLS setting, that condition matches no row where the column is NULL.
                If TypeOf spParameter.Value Is String Then
                    strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] LIKE " & spParameter.ParameterName)
                Else
                    strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
                End If
            Next

            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPileCutOff()
                    daAdapter.Fill(dsDataSet, "PileCutOff")
                    Return dsDataSet
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "GetDataRow"

    ''' <summary>
    ''' Returns the first row of the whole PileCutOff table, or Nothing when the table is empty. The
    ''' query has no ORDER BY, so which row comes first is left to the server.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDrPileCutOff

        ' Stays Nothing unless the fill produces at least one row; this is the return value for an
        ' empty result.
        Dim drRow As clsDrPileCutOff = Nothing

        Try
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            ' Passing stTransaction enlists the command in the caller's transaction, so the read
            ' sees that transaction's uncommitted changes. Nothing is accepted only when the
            ' connection has no pending local transaction.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtDatable As New clsDtPileCutOff()
                        ' Fill loads every returned row even though only the first is kept, so
                        ' this call reads the whole table.
                        daAdapter.Fill(dtDatable)
                        If dtDatable.Rows.Count > 0 Then
                            ' The row is taken before the table is disposed at End Using, and the
                            ' returned row still belongs to that table object.
                            drRow = dtDatable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Filters with equality on each parameter, exactly as the parameter overload of GetRecord
    ''' does, but runs inside stTransaction and returns only the first matching row, or Nothing.
    ''' With several matches, the query does not determine which one is returned, because it has no
    ''' ORDER BY.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPileCutOff

        Dim drRow As clsDrPileCutOff = Nothing

        Try
            Dim strWhereClause As New List(Of String)
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' With a single "@PileNumber" parameter, the text ends "FROM [PileCutOff] WHERE
                ' [PileNumber] = @PileNumber".
                strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next

            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtDatable As New clsDtPileCutOff()
                        daAdapter.Fill(dtDatable)
                        If dtDatable.Rows.Count > 0 Then
                            drRow = dtDatable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Single-row counterpart of GetRecordLike: String values use LIKE, everything else uses "=",
    ''' and only the first matching row is returned, or Nothing when none match. A broad pattern
    ''' such as "%" matches every non-NULL value of the column, so the returned row may then be any
    ''' of them.
    ''' </summary>
    Public Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrPileCutOff

        Dim drRow As clsDrPileCutOff = Nothing

        Try
            Dim strWhereClause As New List(Of String)
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' As in GetRecordLike, only a String Value selects LIKE; a Nothing or DBNull value
                ' takes the "=" branch.
                If TypeOf spParameter.Value Is String Then
                    strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] LIKE " & spParameter.ParameterName)
                Else
                    strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
                End If
            Next

            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtDatable As New clsDtPileCutOff()
                        daAdapter.Fill(dtDatable)
                        If dtDatable.Rows.Count > 0 Then
                            drRow = dtDatable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Fetches the row with the given PileCutOffID inside stTransaction and returns Nothing when no
    ''' row has that key. Reading through the caller's transaction lets it see a row that the same
    ''' transaction inserted and has not yet committed.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPileCutOffID As Guid) As clsDrPileCutOff

        Dim drRow As clsDrPileCutOff = Nothing

        Try
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff] " & _
                                  "WHERE [PileCutOffID] = @PileCutOffID"

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' The id is bound as a parameter, and AddWithValue maps the Guid to a
                ' uniqueidentifier value.
                scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtDatable As New clsDtPileCutOff()
                        daAdapter.Fill(dtDatable)
                        If dtDatable.Rows.Count > 0 Then
                            drRow = dtDatable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

        Return drRow

    End Function

#End Region

#Region "GetDataTable"

    ''' <summary>
    ''' Returns every row of PileCutOff in a new table, in whatever order the server returns them.
    ''' The table is empty when PileCutOff has no rows.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtPileCutOff

        Dim strSql As String

        Try
            strSql = "SELECT [PileCutOffID], " & _
                           "[LocationID], " & _
                           "[PileNumber], " & _
                           "[CutOffLevelAboveSite], " & _
                           "[CutOffLevelAbovePlatform], " & _
                           "[MarkedLevelOnPile], " & _
                           "[ExpectedOffCutLength], " & _
                           "[ActualOffCutLength], " & _
                           "[ExpectedNActLengthMatch], " & _
                           "[MarkedPileNoOnOffCut], " & _
                           "[CutOffBy], " & _
                           "[CutOffDate], " & _
                           "[CreatedDate], " & _
                           "[ModifiedDate], " & _
                           "[TypeOfCut], " & _
                           "[FinalCut], " & _
                           "[PlugDepthFromTOL], " & _
                           "[Comment] " & _
                   "FROM [PileCutOff]"

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDatable As New clsDtPileCutOff()
                    daAdapter.Fill(dtDatable)
                    ' Returning inside the Using blocks disposes only the adapter and the command;
                    ' the table is created outside a Using block, so it reaches the caller intact.
                    Return dtDatable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy. Because this text goes into the SQL itself and
    ''' cannot be passed as a parameter, it is checked against a pattern before being appended.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                             ByVal scConnection As SqlClient.SqlConnection, _
                                             ByVal stTransaction As SqlClient.SqlTransaction) As clsDtPileCutOff

        Dim strSql As String

        Try
            ' Only a comma-separated list of column names, each optionally followed by ASC or DESC,
            ' is accepted. For example, "[PileNumber] ASC, CutOffDate DESC" passes, while text
            ' containing a semicolon, quote, dash, parenthesis or further words is refused. Nothing
            ' or an empty string passes the pattern but leaves ORDER BY with no column, which the
            ' server rejects, so at least one column must be given.
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*((\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                ' This refusal is thrown inside the Try, so the caller receives it wrapped, with a
                ' message that begins "clsDBPileCutOff.GetDataTable: Error retrieving data" and
                ' ends with this text.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            strSql = "SELECT [PileCutOffID], " & _
                            "[LocationID], " & _
                            "[PileNumber], " & _
                            "[CutOffLevelAboveSite], " & _
                            "[CutOffLevelAbovePlatform], " & _
                            "[MarkedLevelOnPile], " & _
                            "[ExpectedOffCutLength], " & _
                            "[ActualOffCutLength], " & _
                            "[ExpectedNActLengthMatch], " & _
                            "[MarkedPileNoOnOffCut], " & _
                            "[CutOffBy], " & _
                            "[CutOffDate], " & _
                            "[CreatedDate], " & _
                            "[ModifiedDate], " & _
                            "[TypeOfCut], " & _
                            "[FinalCut], " & _
                            "[PlugDepthFromTOL], " & _
                            "[Comment] " & _
                     "FROM [PileCutOff] "
            ' Nothing or blank text adds no ORDER BY at all, so the rows come back unsorted rather
            ' than the call failing. Because the pattern admits a bare number, "2 DESC" passes and
            ' orders by the second selected column, LocationID, in descending order.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDatable As New clsDtPileCutOff()
                    daAdapter.Fill(dtDatable)
                    Return dtDatable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileCutOff

        Try
            Dim strWhereClause As New List(Of String)
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next

            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDatable As New clsDtPileCutOff()
                    daAdapter.Fill(dtDatable)
                    Return dtDatable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As SqlClient.SqlConnection, _
                                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtPileCutOff

        Try
            Dim strWhereClause As New List(Of String)
            Dim strSql As String = "SELECT [PileCutOffID], " & _
                                          "[LocationID], " & _
                                          "[PileNumber], " & _
                                          "[CutOffLevelAboveSite], " & _
                                          "[CutOffLevelAbovePlatform], " & _
                                          "[MarkedLevelOnPile], " & _
                                          "[ExpectedOffCutLength], " & _
                                          "[ActualOffCutLength], " & _
                                          "[ExpectedNActLengthMatch], " & _
                                          "[MarkedPileNoOnOffCut], " & _
                                          "[CutOffBy], " & _
                                          "[CutOffDate], " & _
                                          "[CreatedDate], " & _
                                          "[ModifiedDate], " & _
                                          "[TypeOfCut], " & _
                                          "[FinalCut], " & _
                                          "[PlugDepthFromTOL], " & _
                                          "[Comment] " & _
                                  "FROM [PileCutOff]"

            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                strWhereClause.Add("[" & spParameter.ParameterName.Trim("@") & "] = " & spParameter.ParameterName)
            Next

            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray, " AND ")
            End If

            ' Uses the same pattern as GetDataTableSort without parameters: comma-separated column
            ' names, bracketed or plain and optionally dotted, each with an optional ASC or DESC.
            ' This check runs after the parameter names are checked, so a missing '@' is reported
            ' before a bad sort expression.
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*((\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w ]+\]|\w+)(\.(\[[\w ]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' Blank text or Nothing leaves the filtered rows in server order.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtDatable As New clsDtPileCutOff()
                    daAdapter.Fill(dtDatable)
                    Return dtDatable
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
