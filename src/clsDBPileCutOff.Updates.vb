Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileCutOff

#Region "Update"

    ''' <summary>
    ''' Updates this record in the "PileCutOff" table using the specified values.
    ''' </summary>
    ''' <param name="guidPileCutOffID">A 'System.Guid' - specifies a value for the 'PileCutOffID' field.</param>
    ''' <param name="guidLocationID">A 'System.Guid' - specifies a value for the 'LocationID' field. Can be 'Nothing'.</param>
    ''' <param name="strPileNumber">A 'String' - specifies a value for the 'PileNumber' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffLevelAboveSite">A 'String' - specifies a value for the 'CutOffLevelAboveSite' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffLevelAbovePlatform">A 'String' - specifies a value for the 'CutOffLevelAbovePlatform' field. Can be 'Nothing'.</param>
    ''' <param name="blnMarkedLevelOnPile">A 'System.Boolean' - specifies a value for the 'MarkedLevelOnPile' field. Can be 'Nothing'.</param>
    ''' <param name="strExpectedOffCutLength">A 'String' - specifies a value for the 'ExpectedOffCutLength' field. Can be 'Nothing'.</param>
    ''' <param name="strActualOffCutLength">A 'String' - specifies a value for the 'ActualOffCutLength' field. Can be 'Nothing'.</param>
    ''' <param name="blnExpectedNActLengthMatch">A 'System.Boolean' - specifies a value for the 'ExpectedNActLengthMatch' field. Can be 'Nothing'.</param>
    ''' <param name="blnMarkedPileNoOnOffCut">A 'System.Boolean' - specifies a value for the 'MarkedPileNoOnOffCut' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffBy">A 'String' - specifies a value for the 'CutOffBy' field. Can be 'Nothing'.</param>
    ''' <param name="dtCutOffDate">A 'System.DateTime' - specifies a value for the 'CutOffDate' field. Can be 'Nothing'.</param>
    ''' <param name="dtCreatedDate">A 'System.DateTime' - specifies a value for the 'CreatedDate' field. Can be 'Nothing'.</param>
    ''' <param name="dtModifiedDate">A 'System.DateTime' - specifies a value for the 'ModifiedDate' field. Can be 'Nothing'.</param>
    ''' <param name="strTypeOfCut">A 'String' - specifies a value for the 'TypeOfCut' field. Can be 'Nothing'.</param>
    ''' <param name="blnFinalCut">A 'System.Boolean' - specifies a value for the 'FinalCut' field. Can be 'Nothing'.</param>
    ''' <param name="strPlugDepthFromTOL">A 'String' - specifies a value for the 'PlugDepthFromTOL' field. Can be 'Nothing'.</param>
    ''' <param name="strComment">A 'String' - specifies a value for the 'Comment' field. Can be 'Nothing'.</param>
    Public Shared Sub Update(ByVal guidPileCutOffID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strCutOffLevelAboveSite As String, ByVal strCutOffLevelAbovePlatform As String, ByVal blnMarkedLevelOnPile As System.Nullable(Of Boolean), ByVal strExpectedOffCutLength As String, ByVal strActualOffCutLength As String, ByVal blnExpectedNActLengthMatch As System.Nullable(Of Boolean), ByVal blnMarkedPileNoOnOffCut As System.Nullable(Of Boolean), ByVal strCutOffBy As String, ByVal dtCutOffDate As System.Nullable(Of DateTime), ByVal dtCreatedDate As System.Nullable(Of DateTime), ByVal dtModifiedDate As System.Nullable(Of DateTime), ByVal strTypeOfCut As String, ByVal blnFinalCut As System.Nullable(Of Boolean), ByVal strPlugDepthFromTOL As String, ByVal strComment As String)

        ' Every column is written on each call, and any argument left as Nothing is stored as
        ' NULL. A caller that changes one field must therefore pass the current values of all
        ' the others, CreatedDate included. The SqlParameter overloads write only the fields
        ' they are given. If no row has this PileCutOffID, no row changes and no error is
        ' raised, because the row count from ExecuteNonQuery is not checked.
        Dim strUpdate As String = "UPDATE [PileCutOff] SET [LocationID] = @LocationID, [PileNumber] = @PileNumber, [CutOffLevelAboveSite] = @CutOffLevelAboveSite, [CutOffLevelAbovePlatform] = @CutOffLevelAbovePlatform, [MarkedLevelOnPile] = @MarkedLevelOnPile, [ExpectedOffCutLength] = @ExpectedOffCutLength, [ActualOffCutLength] = @ActualOffCutLength, [ExpectedNActLengthMatch] = @ExpectedNActLengthMatch, [MarkedPileNoOnOffCut] = @MarkedPileNoOnOffCut, [CutOffBy] = @CutOffBy, [CutOffDate] = @CutOffDate, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [TypeOfCut] = @TypeOfCut, [FinalCut] = @FinalCut, [PlugDepthFromTOL] = @PlugDepthFromTOL, [Comment] = @Comment WHERE [PileCutOffID] = @PileCutOffID"

        Try


            ' Open connection.
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' The connection opens inside the Using, so it is disposed and returned to the
                ' pool even if opening or the update fails.
                cnConnection.Open()

                ' Create command.
                Using cmdToExecute As New SqlCommand(strUpdate, cnConnection)

                    ' Add parameters.
                    cmdToExecute.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID

                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, and
                    ' the statement then fails. An empty Nullable is therefore sent as
                    ' DBNull.Value so that NULL is stored.
                    If guidLocationID Is Nothing Then
                        cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        ' Boxing a Nullable(Of Guid) that has a value gives the plain Guid, so
                        ' the parameter carries the Guid itself.
                        cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' Only Nothing becomes NULL. An empty string is stored as an empty string,
                    ' and the remarks on the SqlParameter overloads rely on this for mandatory
                    ' fields that don't apply.
                    If strPileNumber Is Nothing Then
                        cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If strCutOffLevelAboveSite Is Nothing Then
                        cmdToExecute.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = strCutOffLevelAboveSite
                    End If

                    If strCutOffLevelAbovePlatform Is Nothing Then
                        cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                    End If

                    ' An empty Nullable(Of Boolean) stores NULL, not False, so this column and
                    ' the other Bit columns can hold three states.
                    If blnMarkedLevelOnPile Is Nothing Then
                        cmdToExecute.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = blnMarkedLevelOnPile
                    End If

                    If strExpectedOffCutLength Is Nothing Then
                        cmdToExecute.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = strExpectedOffCutLength
                    End If

                    If strActualOffCutLength Is Nothing Then
                        cmdToExecute.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = strActualOffCutLength
                    End If

                    If blnExpectedNActLengthMatch Is Nothing Then
                        cmdToExecute.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = blnExpectedNActLengthMatch
                    End If

                    If blnMarkedPileNoOnOffCut Is Nothing Then
                        cmdToExecute.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = blnMarkedPileNoOnOffCut
                    End If

                    If strCutOffBy Is Nothing Then
                        cmdToExecute.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = strCutOffBy
                    End If

                    ' DateTime.MinValue and other very early dates lie outside the range of
                    ' the SQL DateTime type, and they fail when the command runs; pass Nothing
                    ' to store NULL. SQL DateTime also rounds to steps of about 3
                    ' milliseconds, so 10:00:00.001 is stored as 10:00:00.000.
                    If dtCutOffDate Is Nothing Then
                        cmdToExecute.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = dtCutOffDate
                    End If

                    If dtCreatedDate Is Nothing Then
                        cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If dtModifiedDate Is Nothing Then
                        cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    If strTypeOfCut Is Nothing Then
                        cmdToExecute.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = strTypeOfCut
                    End If

                    If blnFinalCut Is Nothing Then
                        cmdToExecute.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = blnFinalCut
                    End If

                    If strPlugDepthFromTOL Is Nothing Then
                        cmdToExecute.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = strPlugDepthFromTOL
                    End If

                    If strComment Is Nothing Then
                        cmdToExecute.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If

                    ' Execute query.
                    cmdToExecute.ExecuteNonQuery()

                End Using

                cnConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is raised again at the end of any Catch that handles it. It
            ' is rethrown here first so that the general handler below does not wrap it in an
            ' ApplicationException.
            Throw

        Catch ex As Exception
            ' Every other failure reaches the caller as an ApplicationException, including a
            ' SqlException from the server. The original error, with details such as the SQL
            ' error number, is available only through InnerException.
            Throw New System.ApplicationException("clsDBPileCutOff.Update: " & _
                "Error updating record in table ""PileCutOff"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates records in the "PileCutOff" table.
    ''' </summary>
    ''' <param name="guidPileCutOffID">A 'System.Guid' - specifies a value for the 'PileCutOffID' field.</param>
    ''' <param name="aspParams">The collection of field:value parameters (SqlParameter) to update.</param>
    ''' <remarks>Use with caution as the DBMS allows some fields to be set to Nothing, even if they are mandatory 
    ''' for the table. If the field is irrelevant to the business case it must still be set to an appropriate value, 
    ''' usually an empty string.</remarks>
    Public Shared Sub Update(ByVal guidPileCutOffID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' One "[Column] = @Column" entry is built for each parameter, in the order given.
        Dim strFieldList As New List(Of String)
        Dim strUpdate As String

        ' With an empty aspParams the SET list is empty and the statement reads "UPDATE
        ' [PileCutOff] SET  WHERE [PileCutOffID] = @PileCutOffID". The server rejects that, so
        ' the call fails with an ApplicationException instead of doing nothing. The server
        ' also rejects a name passed twice, because the same column then appears twice in SET.
        ' If no row has this PileCutOffID, no row changes and no error is raised.
        Try

            ' Build list of parameters.
            For Each spParameter As SqlParameter In aspParams
                ' This check runs inside the Try, so the outer Catch wraps it again. A
                ' parameter named "Comment" reaches the caller as "clsDBPileCutOff.Update:
                ' Error updating record in table "PileCutOff": Parameter name missing leading
                ' '@'. Parameter: Comment".
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' The column name is taken from the parameter name with the leading '@'
                ' removed, so each parameter name must match a PileCutOff column exactly. For
                ' example, a parameter named "@ActualOffCutLength" adds "[ActualOffCutLength]
                ' = @ActualOffCutLength" to the SET list. Only the named columns change; all
                ' other columns keep their stored values.
                strFieldList.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
            Next

            ' Append field names.
            strUpdate = "UPDATE [PileCutOff] SET " & String.Join(", ", strFieldList.ToArray) & " WHERE [PileCutOffID] = @PileCutOffID"

            ' Open connection.
            Using cnConnection As New SqlConnection(g_strConnectionString)

                ' The SQL text and parameter names are checked before the connection opens, so
                ' a bad name fails without opening a connection.
                cnConnection.Open()

                ' Create command.
                Using cmdToExecute As New SqlCommand(strUpdate, cnConnection)

                    ' Add parameters.
                    cmdToExecute.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID
                    ' A SqlParameterCollection refuses a SqlParameter that another command's
                    ' collection still holds, and it throws an ArgumentException. Build new
                    ' SqlParameter objects for each call. Each parameter keeps the SqlDbType,
                    ' Size and Value the caller gave it; only the ID parameter is typed here.
                    cmdToExecute.Parameters.AddRange(aspParams)

                    ' Execute query.
                    cmdToExecute.ExecuteNonQuery()

                End Using

                ' The Using would close the connection anyway; closing it here returns it to
                ' the pool before disposal.
                cnConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This is rethrown unwrapped for the same reason as in the first overload.
            Throw

        Catch ex As Exception
            ' The caller reads server error details from InnerException.
            Throw New System.ApplicationException("clsDBPileCutOff.Update: " & _
                "Error updating record in table ""PileCutOff"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates this record in the "PileCutOff" table using the specified values.
    ''' </summary>
    ''' <param name="guidPileCutOffID">A 'System.Guid' - specifies a value for the 'PileCutOffID' field.</param>
    ''' <param name="guidLocationID">A 'System.Guid' - specifies a value for the 'LocationID' field. Can be 'Nothing'.</param>
    ''' <param name="strPileNumber">A 'String' - specifies a value for the 'PileNumber' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffLevelAboveSite">A 'String' - specifies a value for the 'CutOffLevelAboveSite' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffLevelAbovePlatform">A 'String' - specifies a value for the 'CutOffLevelAbovePlatform' field. Can be 'Nothing'.</param>
    ''' <param name="blnMarkedLevelOnPile">A 'System.Boolean' - specifies a value for the 'MarkedLevelOnPile' field. Can be 'Nothing'.</param>
    ''' <param name="strExpectedOffCutLength">A 'String' - specifies a value for the 'ExpectedOffCutLength' field. Can be 'Nothing'.</param>
    ''' <param name="strActualOffCutLength">A 'String' - specifies a value for the 'ActualOffCutLength' field. Can be 'Nothing'.</param>
    ''' <param name="blnExpectedNActLengthMatch">A 'System.Boolean' - specifies a value for the 'ExpectedNActLengthMatch' field. Can be 'Nothing'.</param>
    ''' <param name="blnMarkedPileNoOnOffCut">A 'System.Boolean' - specifies a value for the 'MarkedPileNoOnOffCut' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffBy">A 'String' - specifies a value for the 'CutOffBy' field. Can be 'Nothing'.</param>
    ''' <param name="dtCutOffDate">A 'System.DateTime' - specifies a value for the 'CutOffDate' field. Can be 'Nothing'.</param>
    ''' <param name="dtCreatedDate">A 'System.DateTime' - specifies a value for the 'CreatedDate' field. Can be 'Nothing'.</param>
    ''' <param name="dtModifiedDate">A 'System.DateTime' - specifies a value for the 'ModifiedDate' field. Can be 'Nothing'.</param>
    ''' <param name="strTypeOfCut">A 'String' - specifies a value for the 'TypeOfCut' field. Can be 'Nothing'.</param>
    ''' <param name="blnFinalCut">A 'System.Boolean' - specifies a value for the 'FinalCut' field. Can be 'Nothing'.</param>
    ''' <param name="strPlugDepthFromTOL">A 'String' - specifies a value for the 'PlugDepthFromTOL' field. Can be 'Nothing'.</param>
    ''' <param name="strComment">A 'String' - specifies a value for the 'Comment' field. Can be 'Nothing'.</param>
    ''' <param name="scConnection">The SQL connection to be used - allows the command
    ''' to be executed as part of a transaction.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidPileCutOffID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strCutOffLevelAboveSite As String, ByVal strCutOffLevelAbovePlatform As String, ByVal blnMarkedLevelOnPile As System.Nullable(Of Boolean), ByVal strExpectedOffCutLength As String, ByVal strActualOffCutLength As String, ByVal blnExpectedNActLengthMatch As System.Nullable(Of Boolean), ByVal blnMarkedPileNoOnOffCut As System.Nullable(Of Boolean), ByVal strCutOffBy As String, ByVal dtCutOffDate As System.Nullable(Of DateTime), ByVal dtCreatedDate As System.Nullable(Of DateTime), ByVal dtModifiedDate As System.Nullable(Of DateTime), ByVal strTypeOfCut As String, ByVal blnFinalCut As System.Nullable(Of Boolean), ByVal strPlugDepthFromTOL As String, ByVal strComment As String)

        ' scConnection must already be open. This method neither opens nor closes it, and
        ' disposing the command leaves it open for the caller. If a SqlTransaction is pending
        ' on that connection, SqlClient refuses to run a command that has no transaction set,
        ' so use the overload that takes stTransaction. As with the first overload, every
        ' column is overwritten, and Nothing stores NULL.
        Dim strUpdate As String = "UPDATE [PileCutOff] SET [LocationID] = @LocationID, [PileNumber] = @PileNumber, [CutOffLevelAboveSite] = @CutOffLevelAboveSite, [CutOffLevelAbovePlatform] = @CutOffLevelAbovePlatform, [MarkedLevelOnPile] = @MarkedLevelOnPile, [ExpectedOffCutLength] = @ExpectedOffCutLength, [ActualOffCutLength] = @ActualOffCutLength, [ExpectedNActLengthMatch] = @ExpectedNActLengthMatch, [MarkedPileNoOnOffCut] = @MarkedPileNoOnOffCut, [CutOffBy] = @CutOffBy, [CutOffDate] = @CutOffDate, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [TypeOfCut] = @TypeOfCut, [FinalCut] = @FinalCut, [PlugDepthFromTOL] = @PlugDepthFromTOL, [Comment] = @Comment WHERE [PileCutOffID] = @PileCutOffID"

        ' On failure the caller's connection is left open, and only the command is disposed.
        Try

            ' Create command.
            Using cmdToExecute As New SqlCommand(strUpdate, scConnection)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID

                ' Nothing is sent as DBNull.Value because SqlClient treats a Nothing value as
                ' a missing parameter.
                If guidLocationID Is Nothing Then
                    cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strPileNumber Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If strCutOffLevelAboveSite Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = strCutOffLevelAboveSite
                End If

                If strCutOffLevelAbovePlatform Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                End If

                ' An empty Nullable(Of Boolean) stores NULL, not False.
                If blnMarkedLevelOnPile Is Nothing Then
                    cmdToExecute.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = blnMarkedLevelOnPile
                End If

                If strExpectedOffCutLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = strExpectedOffCutLength
                End If

                If strActualOffCutLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = strActualOffCutLength
                End If

                If blnExpectedNActLengthMatch Is Nothing Then
                    cmdToExecute.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = blnExpectedNActLengthMatch
                End If

                If blnMarkedPileNoOnOffCut Is Nothing Then
                    cmdToExecute.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = blnMarkedPileNoOnOffCut
                End If

                If strCutOffBy Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = strCutOffBy
                End If

                ' Dates outside the SQL DateTime range fail when the command runs, and stored
                ' times round to steps of about 3 milliseconds.
                If dtCutOffDate Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = dtCutOffDate
                End If

                If dtCreatedDate Is Nothing Then
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If dtModifiedDate Is Nothing Then
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If strTypeOfCut Is Nothing Then
                    cmdToExecute.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = strTypeOfCut
                End If

                If blnFinalCut Is Nothing Then
                    cmdToExecute.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = blnFinalCut
                End If

                If strPlugDepthFromTOL Is Nothing Then
                    cmdToExecute.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = strPlugDepthFromTOL
                End If

                If strComment Is Nothing Then
                    cmdToExecute.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                ' Execute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This is rethrown unwrapped, so the general handler does not turn a thread abort
            ' into an ApplicationException.
            Throw

        Catch ex As Exception
            ' Server error details remain in InnerException.
            Throw New System.ApplicationException("clsDBPileCutOff.Update: " & _
                "Error updating record in table ""PileCutOff"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates records in the "PileCutOff" table.
    ''' </summary>
    ''' <param name="guidPileCutOffID">A 'System.Guid' - specifies a value for the 'PileCutOffID' field.</param>
    ''' <param name="aspParams">The collection of field:value parameters (SqlParameter) to update.</param>
    ''' <param name="scConnection">The SQL connection to be used - allows the command
    ''' to be executed as part of a transaction.</param>
    ''' <remarks>Use with caution as the DBMS allows some fields to be set to Nothing, even if they are mandatory 
    ''' for the table. If the field is irrelevant to the business case it must still be set to an appropriate value, 
    ''' usually an empty string.</remarks>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidPileCutOffID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Field names come from the parameter names, as in the overload that opens its own
        ' connection.
        Dim strFieldList As New List(Of String)
        Dim strUpdate As String

        ' An empty aspParams gives an empty SET list, which the server rejects. A name passed
        ' twice is also rejected. A PileCutOffID that matches no row changes nothing and
        ' raises no error.
        Try

            ' Build list of parameters.
            For Each spParameter As SqlParameter In aspParams
                ' The name is checked before any command is created on the caller's
                ' connection.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' "@FinalCut" becomes "[FinalCut] = @FinalCut", so each name must match a
                ' PileCutOff column.
                strFieldList.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
            Next

            ' Append field names.
            strUpdate = "UPDATE [PileCutOff] SET " & String.Join(", ", strFieldList.ToArray) & " WHERE [PileCutOffID] = @PileCutOffID"

            ' Create command.
            Using cmdToExecute As New SqlCommand(strUpdate, scConnection)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID
                ' Parameters still held by another command's collection are refused, so pass
                ' fresh SqlParameter objects. The connection must be open, and if it has a
                ' pending SqlTransaction, use a command that carries that transaction.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Execute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This is rethrown unwrapped, as in the other overloads.
            Throw

        Catch ex As Exception
            ' The caller's connection stays open after this error.
            Throw New System.ApplicationException("clsDBPileCutOff.Update: " & _
                "Error updating record in table ""PileCutOff"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates this record in the "PileCutOff" table using the specified values.
    ''' </summary>
    ''' <param name="guidPileCutOffID">A 'System.Guid' - specifies a value for the 'PileCutOffID' field.</param>
    ''' <param name="guidLocationID">A 'System.Guid' - specifies a value for the 'LocationID' field. Can be 'Nothing'.</param>
    ''' <param name="strPileNumber">A 'String' - specifies a value for the 'PileNumber' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffLevelAboveSite">A 'String' - specifies a value for the 'CutOffLevelAboveSite' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffLevelAbovePlatform">A 'String' - specifies a value for the 'CutOffLevelAbovePlatform' field. Can be 'Nothing'.</param>
    ''' <param name="blnMarkedLevelOnPile">A 'System.Boolean' - specifies a value for the 'MarkedLevelOnPile' field. Can be 'Nothing'.</param>
    ''' <param name="strExpectedOffCutLength">A 'String' - specifies a value for the 'ExpectedOffCutLength' field. Can be 'Nothing'.</param>
    ''' <param name="strActualOffCutLength">A 'String' - specifies a value for the 'ActualOffCutLength' field. Can be 'Nothing'.</param>
    ''' <param name="blnExpectedNActLengthMatch">A 'System.Boolean' - specifies a value for the 'ExpectedNActLengthMatch' field. Can be 'Nothing'.</param>
    ''' <param name="blnMarkedPileNoOnOffCut">A 'System.Boolean' - specifies a value for the 'MarkedPileNoOnOffCut' field. Can be 'Nothing'.</param>
    ''' <param name="strCutOffBy">A 'String' - specifies a value for the 'CutOffBy' field. Can be 'Nothing'.</param>
    ''' <param name="dtCutOffDate">A 'System.DateTime' - specifies a value for the 'CutOffDate' field. Can be 'Nothing'.</param>
    ''' <param name="dtCreatedDate">A 'System.DateTime' - specifies a value for the 'CreatedDate' field. Can be 'Nothing'.</param>
    ''' <param name="dtModifiedDate">A 'System.DateTime' - specifies a value for the 'ModifiedDate' field. Can be 'Nothing'.</param>
    ''' <param name="strTypeOfCut">A 'String' - specifies a value for the 'TypeOfCut' field. Can be 'Nothing'.</param>
    ''' <param name="blnFinalCut">A 'System.Boolean' - specifies a value for the 'FinalCut' field. Can be 'Nothing'.</param>
    ''' <param name="strPlugDepthFromTOL">A 'String' - specifies a value for the 'PlugDepthFromTOL' field. Can be 'Nothing'.</param>
    ''' <param name="strComment">A 'String' - specifies a value for the 'Comment' field. Can be 'Nothing'.</param>
    ''' <param name="scConnection">The SQL connection to be used - allows the command
    ''' to be executed as part of a transaction.</param>
    ''' <param name="stTransaction">The SQL transaction to be used.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileCutOffID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strCutOffLevelAboveSite As String, ByVal strCutOffLevelAbovePlatform As String, ByVal blnMarkedLevelOnPile As System.Nullable(Of Boolean), ByVal strExpectedOffCutLength As String, ByVal strActualOffCutLength As String, ByVal blnExpectedNActLengthMatch As System.Nullable(Of Boolean), ByVal blnMarkedPileNoOnOffCut As System.Nullable(Of Boolean), ByVal strCutOffBy As String, ByVal dtCutOffDate As System.Nullable(Of DateTime), ByVal dtCreatedDate As System.Nullable(Of DateTime), ByVal dtModifiedDate As System.Nullable(Of DateTime), ByVal strTypeOfCut As String, ByVal blnFinalCut As System.Nullable(Of Boolean), ByVal strPlugDepthFromTOL As String, ByVal strComment As String)

        ' stTransaction must belong to scConnection, or SqlClient throws
        ' InvalidOperationException when the command runs. Every column is overwritten, and
        ' Nothing stores NULL.
        Dim strUpdate As String = "UPDATE [PileCutOff] SET [LocationID] = @LocationID, [PileNumber] = @PileNumber, [CutOffLevelAboveSite] = @CutOffLevelAboveSite, [CutOffLevelAbovePlatform] = @CutOffLevelAbovePlatform, [MarkedLevelOnPile] = @MarkedLevelOnPile, [ExpectedOffCutLength] = @ExpectedOffCutLength, [ActualOffCutLength] = @ActualOffCutLength, [ExpectedNActLengthMatch] = @ExpectedNActLengthMatch, [MarkedPileNoOnOffCut] = @MarkedPileNoOnOffCut, [CutOffBy] = @CutOffBy, [CutOffDate] = @CutOffDate, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [TypeOfCut] = @TypeOfCut, [FinalCut] = @FinalCut, [PlugDepthFromTOL] = @PlugDepthFromTOL, [Comment] = @Comment WHERE [PileCutOffID] = @PileCutOffID"

        ' This method neither commits nor rolls back. After an error the transaction is still
        ' the caller's to roll back or commit.
        Try

            ' Create command.
            Using cmdToExecute As New SqlCommand(strUpdate, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@PileCutOffID", SqlDbType.UniqueIdentifier).Value = guidPileCutOffID

                ' Nothing is sent as DBNull.Value, because SqlClient treats a Nothing value as
                ' a parameter that was not supplied.
                If guidLocationID Is Nothing Then
                    cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strPileNumber Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If strCutOffLevelAboveSite Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffLevelAboveSite", SqlDbType.NVarChar).Value = strCutOffLevelAboveSite
                End If

                If strCutOffLevelAbovePlatform Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                End If

                ' An empty Nullable(Of Boolean) stores NULL, not False.
                If blnMarkedLevelOnPile Is Nothing Then
                    cmdToExecute.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MarkedLevelOnPile", SqlDbType.Bit).Value = blnMarkedLevelOnPile
                End If

                If strExpectedOffCutLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ExpectedOffCutLength", SqlDbType.NVarChar).Value = strExpectedOffCutLength
                End If

                If strActualOffCutLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ActualOffCutLength", SqlDbType.NVarChar).Value = strActualOffCutLength
                End If

                If blnExpectedNActLengthMatch Is Nothing Then
                    cmdToExecute.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ExpectedNActLengthMatch", SqlDbType.Bit).Value = blnExpectedNActLengthMatch
                End If

                If blnMarkedPileNoOnOffCut Is Nothing Then
                    cmdToExecute.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MarkedPileNoOnOffCut", SqlDbType.Bit).Value = blnMarkedPileNoOnOffCut
                End If

                If strCutOffBy Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffBy", SqlDbType.NVarChar).Value = strCutOffBy
                End If

                ' Dates outside the SQL DateTime range, such as DateTime.MinValue, fail when
                ' the command runs inside the transaction.
                If dtCutOffDate Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffDate", SqlDbType.DateTime).Value = dtCutOffDate
                End If

                If dtCreatedDate Is Nothing Then
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If dtModifiedDate Is Nothing Then
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If strTypeOfCut Is Nothing Then
                    cmdToExecute.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@TypeOfCut", SqlDbType.NVarChar).Value = strTypeOfCut
                End If

                If blnFinalCut Is Nothing Then
                    cmdToExecute.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@FinalCut", SqlDbType.Bit).Value = blnFinalCut
                End If

                If strPlugDepthFromTOL Is Nothing Then
                    cmdToExecute.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PlugDepthFromTOL", SqlDbType.NVarChar).Value = strPlugDepthFromTOL
                End If

                If strComment Is Nothing Then
                    cmdToExecute.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If

                ' Execute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This is rethrown unwrapped so that a thread abort is not hidden inside an
            ' ApplicationException.
            Throw

        Catch ex As Exception
            ' The wrapped error leaves the transaction open, and the original SqlException is
            ' in InnerException.
            Throw New System.ApplicationException("clsDBPileCutOff.Update: " & _
                "Error updating record in table ""PileCutOff"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

End Class
