' Reads and updates rows of the NonConformance table through ADO.NET. The two Update overloads run
' inside a connection and transaction that the caller supplies, so the caller owns opening,
' committing and closing them. Every read method opens its own short-lived connection from
' g_strConnectionString and fills a new clsDtNonConformance; it returns either that table or its
' first row. The filtering overloads build their SQL from the SqlParameter names, so each name
' minus '@' must match a column. Every method rethrows ThreadAbortException unchanged and wraps
' any other failure in an ApplicationException that keeps the original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBNonConformance

#Region " Create "

#Region " Create (Param) "

#End Region

#Region " Create (DataRow) "

#End Region

#End Region

#Region " Read "

#Region " Read (Single - Param) "

#End Region

#Region " Read (Single - DataRow - Param) "

#End Region

#Region " Read (Single - DataRow) "

#End Region

#Region " Read (All - DataTable) "

#End Region

#End Region

#Region " Update "

#Region " Update (Param) "

    ''' <summary>
    ''' Overwrites every column of the row whose NCRID matches, including CreatedDate, so callers
    ''' must pass back the values they want to keep. A Nothing string or an empty nullable becomes
    ''' SQL NULL rather than leaving the column as it was. The command is enlisted in stTransaction,
    ''' so the change commits or rolls back with the caller's transaction. scConnection must already
    ''' be open.
    ''' </summary>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidNCRID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strNCRRefPre As String, ByVal strNCRRefSuf As String, ByVal strNCRCategory As String, ByVal strNCRDescription As String, ByVal strNCRPhotoPath As String, ByVal strRemedialType As String, ByVal strRemedialDetails As String, ByVal strRootCause As String, ByVal strPreventativeDetails As String, ByVal strNCRBy As String, ByVal strNCRSignature As String, ByVal dtNCRDate As System.Nullable(Of System.DateTime), ByVal strNCRCloseOutBy As String, ByVal strNCRCloseOutSignature As String, ByVal dtNCRCloseOutDate As System.Nullable(Of System.DateTime), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
        Try
            Dim strSQL As String = "UPDATE [NonConformance] SET [LocationID] = @LocationID, [PileNumber] = @PileNumber, [NCRRefPre] = @NCRRefPre, [NCRRefSuf] = @NCRRefSuf, [NCRCategory] = @NCRCategory, [NCRDescription] = @NCRDescription, [NCRPhotoPath] = @NCRPhotoPath, [RemedialType] = @RemedialType, [RemedialDetails] = @RemedialDetails, [RootCause] = @RootCause, [PreventativeDetails] = @PreventativeDetails, [NCRBy] = @NCRBy, [NCRSignature] = @NCRSignature, [NCRDate] = @NCRDate, [NCRCloseOutBy] = @NCRCloseOutBy, [NCRCloseOutSignature] = @NCRCloseOutSignature, [NCRCloseOutDate] = @NCRCloseOutDate, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [NCRID] = @NCRID"
            Using cmdTemp As New SqlCommand(strSQL, scConnection, stTransaction)
                ' NCRID is used only in the WHERE clause, so this overload never changes a row's
                ' key.
                cmdTemp.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                ' A parameter whose Value is Nothing counts as not supplied, so DBNull.Value is
                ' needed to store a real NULL. The same pattern repeats for every nullable
                ' argument below.
                If Not guidLocationID.HasValue Then
                    cmdTemp.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' Only Nothing maps to NULL here. An empty string "" is stored as an empty string,
                ' so callers must choose between the two deliberately.
                If strPileNumber Is Nothing Then
                    cmdTemp.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strNCRRefPre Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRRefPre", SqlDbType.NVarChar).Value = strNCRRefPre
                End If
                If strNCRRefSuf Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRRefSuf", SqlDbType.NVarChar).Value = strNCRRefSuf
                End If
                If strNCRCategory Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRCategory", SqlDbType.NVarChar).Value = strNCRCategory
                End If
                If strNCRDescription Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRDescription", SqlDbType.NVarChar).Value = strNCRDescription
                End If
                If strNCRPhotoPath Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRPhotoPath", SqlDbType.NVarChar).Value = strNCRPhotoPath
                End If
                If strRemedialType Is Nothing Then
                    cmdTemp.Parameters.Add("@RemedialType", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@RemedialType", SqlDbType.NVarChar).Value = strRemedialType
                End If
                If strRemedialDetails Is Nothing Then
                    cmdTemp.Parameters.Add("@RemedialDetails", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@RemedialDetails", SqlDbType.NVarChar).Value = strRemedialDetails
                End If
                If strRootCause Is Nothing Then
                    cmdTemp.Parameters.Add("@RootCause", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@RootCause", SqlDbType.NVarChar).Value = strRootCause
                End If
                If strPreventativeDetails Is Nothing Then
                    cmdTemp.Parameters.Add("@PreventativeDetails", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@PreventativeDetails", SqlDbType.NVarChar).Value = strPreventativeDetails
                End If
                If strNCRBy Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRBy", SqlDbType.NVarChar).Value = strNCRBy
                End If
                If strNCRSignature Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRSignature", SqlDbType.NVarChar).Value = strNCRSignature
                End If
                ' SqlDbType.DateTime covers only the years 1753 to 9999. An earlier value such as
                ' DateTime.MinValue fails at execution and surfaces as the wrapped
                ' ApplicationException.
                If Not dtNCRDate.HasValue Then
                    cmdTemp.Parameters.Add("@NCRDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRDate", SqlDbType.DateTime).Value = dtNCRDate
                End If
                If strNCRCloseOutBy Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRCloseOutBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRCloseOutBy", SqlDbType.NVarChar).Value = strNCRCloseOutBy
                End If
                If strNCRCloseOutSignature Is Nothing Then
                    cmdTemp.Parameters.Add("@NCRCloseOutSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRCloseOutSignature", SqlDbType.NVarChar).Value = strNCRCloseOutSignature
                End If
                If Not dtNCRCloseOutDate.HasValue Then
                    cmdTemp.Parameters.Add("@NCRCloseOutDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@NCRCloseOutDate", SqlDbType.DateTime).Value = dtNCRCloseOutDate
                End If
                ' Passing Nothing here clears CreatedDate on the stored row, because this
                ' statement sets the column unconditionally.
                If Not dtCreatedDate.HasValue Then
                    cmdTemp.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    cmdTemp.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' The affected-row count is discarded. An NCRID that matches no row completes
                ' without error and changes nothing.
                cmdTemp.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' The bare Throw keeps the original stack trace. It also stops the general handler
            ' below from wrapping a thread abort.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is appended after
            ' a prefix that names the method and table.
            Throw New System.ApplicationException("clsDBNonConformance.Update: Error updating record in table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Sub

    Public Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidNCRID As System.Guid, ByVal ParamArray aspParams As SqlClient.SqlParameter())
        Dim lstFields As New List(Of String)

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name is used twice, once as the placeholder and once, stripped, as the
                ' column. Without the '@' the placeholder would not bind. The exception thrown
                ' here is raised inside the Try, so it reaches the caller wrapped a second time.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart strips only leading '@' characters. The read methods below use Trim,
                ' which would also strip trailing ones. Column names come from caller-chosen
                ' parameter names, so only code-built names belong here.
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [NonConformance] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [NCRID] = @NCRID"
            Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' @NCRID is added before the caller's parameters. It is the only placeholder in
                ' the WHERE clause and is fixed by guidNCRID.
                cmdTemp.Parameters.Add("@NCRID", SqlDbType.UniqueIdentifier).Value = guidNCRID
                ' The caller's parameters keep their own SqlDbType, size and Value. A Value of
                ' Nothing is treated as not supplied, so callers pass DBNull.Value to store NULL.
                cmdTemp.Parameters.AddRange(aspParams)
                cmdTemp.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.Update: Error updating record in table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Update (DataRow) "

#End Region

#End Region

#Region " Delete "

#Region " Delete (Param) "

#End Region

#End Region

#Region " Misc "

#Region " Get DataRow "

    ''' <summary>
    ''' Reads the whole table and returns its first row, or Nothing when the table is empty. There
    ''' is no ORDER BY, so which row comes first is up to the server.
    ''' </summary>
    Public Overloads Shared Function GetDataRow() As clsDrNonConformance
        Dim drDataRow As clsDrNonConformance = Nothing

        Try
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' A new connection is opened for each call and is not part of any caller transaction.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)

                        Using dtTemp As New clsDtNonConformance
                            ' Fill matches the result columns to the typed table's columns by
                            ' name. The SELECT list is spelled out so it stays aligned with the
                            ' table's schema.
                            adpTemp.Fill(dtTemp)
                            If dtTemp.Rows.Count > 0 Then
                                ' The cast relies on clsDtNonConformance creating
                                ' clsDrNonConformance rows. Other rows from the read stay
                                ' reachable through the returned row's Table.
                                drDataRow = DirectCast(dtTemp.Rows(0), clsDrNonConformance)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        ' Nothing is the "no match" result. Callers must test for it before reading fields.
        Return drDataRow

    End Function

    Public Overloads Shared Function GetDataRow(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrNonConformance
        Dim drDataRow As clsDrNonConformance = Nothing

        Try
            Dim lstFields As New List(Of String)

            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name to form the bracketed column name. A
                ' parameter whose Value is DBNull compares with "=" and, under SQL's default null
                ' handling, matches no rows.
                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstFields.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join. The WHERE clause is appended only
                ' when at least one condition exists, so an empty filter stays valid SQL.
                strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The same parameter objects that named the columns also supply the values, so
                    ' each placeholder has exactly one matching parameter.
                    cmdTemp.Parameters.AddRange(aspParams)

                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)

                        Using dtTemp As New clsDtNonConformance
                            adpTemp.Fill(dtTemp)
                            If dtTemp.Rows.Count > 0 Then
                                drDataRow = DirectCast(dtTemp.Rows(0), clsDrNonConformance)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        Return drDataRow

    End Function

    Public Overloads Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDrNonConformance
        Dim drDataRow As clsDrNonConformance = Nothing

        Try
            Dim lstFields As New List(Of String)

            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on SqlDbType. A Value of
                ' Nothing or DBNull is not a String, so it falls to "=".
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdTemp.Parameters.AddRange(aspParams)

                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)

                        Using dtTemp As New clsDtNonConformance
                            adpTemp.Fill(dtTemp)
                            If dtTemp.Rows.Count > 0 Then
                                drDataRow = DirectCast(dtTemp.Rows(0), clsDrNonConformance)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        Return drDataRow

    End Function

    ''' <summary>
    ''' Looks up a single row by NCRID and returns it, or Nothing when no row has that key.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal guidNCRID As System.Guid) As clsDrNonConformance
        Dim drDataRow As clsDrNonConformance = Nothing

        Try
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid argument, matching the
                    ' explicit type used in Update.
                    cmdTemp.Parameters.AddWithValue("@NCRID", guidNCRID)

                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)

                        Using dtTemp As New clsDtNonConformance
                            adpTemp.Fill(dtTemp)
                            If dtTemp.Rows.Count > 0 Then
                                drDataRow = DirectCast(dtTemp.Rows(0), clsDrNonConformance)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataRow: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        Return drDataRow

    End Function

#End Region

#Region " Get DataTable "

    ''' <summary>
    ''' Returns every row of the table in a new clsDtNonConformance. An empty table gives zero rows,
    ''' not Nothing.
    ''' </summary>
    Public Overloads Shared Function GetDataTable() As clsDtNonConformance
        ' The variable is assigned only after the adapter is created. Every Catch rethrows, so
        ' Return is reached only once Fill has succeeded.
        Dim dtNonConformance As clsDtNonConformance

        Try
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        ' The table is deliberately not in a Using block, because it is handed to
                        ' the caller, who owns it from then on.
                        dtNonConformance = New clsDtNonConformance
                        adpTemp.Fill(dtNonConformance)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        Return dtNonConformance

    End Function

    ''' <summary>
    ''' Returns all rows sorted by a caller-supplied ORDER BY list. For example, "NCRDate DESC,
    ''' [PileNumber]" is accepted, while text containing ';', quotes, parentheses or spaces inside a
    ''' name is rejected before any SQL is built.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtNonConformance
        Dim dtNonConformance As clsDtNonConformance

        Try
            ' The pattern allows only comma-separated word-character identifiers, each optionally
            ' bracketed and optionally followed by ASC or DESC, in any letter case. A Nothing
            ' argument makes IsMatch throw. Both that error and the ArgumentException below reach
            ' the caller wrapped in ApplicationException, not as themselves.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*\[?\w+\]?(\s+(ASC|DESC))?(\s*,\s*\[?\w+\]?(\s+(ASC|DESC))?)*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Throw New System.ArgumentException("Invalid sort expression.", "strOrderBy")
            End If

            ' ORDER BY column names cannot be passed as SQL parameters, so the validated text is
            ' concatenated. The regex check above is the only thing limiting what reaches the
            ' statement.
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        dtNonConformance = New clsDtNonConformance
                        adpTemp.Fill(dtNonConformance)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        Return dtNonConformance

    End Function

    ''' <summary>
    ''' Returns every row where each supplied column equals its parameter, joined with AND. It uses
    ''' the same name-to-column rule as the filtered GetDataRow but keeps all matches. With no
    ''' parameters it returns the whole table.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As clsDtNonConformance
        Dim dtNonConformance As clsDtNonConformance

        Try
            Dim lstFields As New List(Of String)
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, a single @LocationID parameter yields "[LocationID] = @LocationID".
                ' A DBNull value produces an empty result rather than selecting NULL locations.
                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters are attached only after the SQL text is final. Their names
                    ' must match the placeholders built in the loop above.
                    cmdTemp.Parameters.AddRange(aspParams)

                    Using adpTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        dtNonConformance = New clsDtNonConformance
                        adpTemp.Fill(dtNonConformance)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
        Return dtNonConformance

    End Function

#End Region

#End Region

End Class
