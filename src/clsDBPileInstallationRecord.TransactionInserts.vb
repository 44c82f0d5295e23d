' Writes one row to the PileInstallationRecord table inside a transaction the caller already
' holds, through two Shared Insert overloads that differ only in where the row key comes from. The
' first overload creates a new GUID for PipeRecordID and returns it. The second stores a GUID the
' caller supplies. Both build the same parameterized INSERT, bind each argument to a typed
' parameter, turn Nothing strings and empty Nullable values into database NULL for most fields,
' and run it with ExecuteNonQuery on the given connection and transaction. Neither method opens,
' closes, commits or rolls back anything, so the caller must pass an open connection with its
' active transaction and finish that transaction afterwards. Failures other than a thread abort
' come back as an ApplicationException that wraps the original error.
Option Explicit On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileInstallationRecord
#Region " Insert Functions "
    ''' <summary>
    ''' Creates the row key itself, so callers without an ID use this overload and take the returned
    ''' GUID as the key of the new row. The Return sits after the Try, and every exception leaves
    ''' through the Catch blocks, so a returned GUID always belongs to an insert that
    ''' ExecuteNonQuery completed without error.
    ''' </summary>
    Public Shared Overloads Function Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidLocationID As Nullable(Of Guid), _
            ByVal strPipeNumber As String, _
            ByVal strPileNumber As String, _
            ByVal strFinalSetPer10Blows As String, _
            ByVal strFinalSet As String, _
            ByVal strVerticalityX As String, _
            ByVal strVerticalityY As String, _
            ByVal strPipeOffsetX As String, _
            ByVal strPipeOffsetY As String, _
            ByVal strComment As String, _
            ByVal strOperatorName As String, _
            ByVal strSignature As String, _
            ByVal strHammerDrop As String, _
            ByVal strPipeLength As String, _
            ByVal strDrivenLength As String, _
            ByVal strRigPlantNumber As String, _
            ByVal strTotalDropCount As String, _
            ByVal strDepthToTopOfSoil As String, _
            ByVal blnIsCompleted As Nullable(Of Boolean), _
            ByVal blnIsOriginalPipe As Nullable(Of Boolean), _
            ByVal dtCreatedDate As Nullable(Of DateTime), _
            ByVal dtModifiedDate As Nullable(Of DateTime), _
            ByVal strPlatformRL As String, _
            ByVal strTerminationComment As String, _
            ByVal strPitchedLength As String, _
            ByVal strPitchedLength2 As String, _
            ByVal strPitchedLength3 As String, _
            ByVal dtSectionCastDate As Nullable(Of DateTime), _
            ByVal dtSectionCastDate2 As Nullable(Of DateTime), _
            ByVal dtSectionCastDate3 As Nullable(Of DateTime), _
            ByVal strSectionNo As String, _
            ByVal strSectionNo2 As String, _
            ByVal strSectionNo3 As String, _
            ByVal strTempCompression As String, _
            ByVal strZone As String, _
            ByVal blnIsActive As Boolean) As Guid
        ' Holds the INSERT text, rebuilt on each call; it carries only @-placeholders and never
        ' the argument values themselves.
        Dim strSQL As String
        ' Set inside the Try and read after it; if anything throws before or after the assignment,
        ' the method exits by exception, so this variable is never returned unset.
        Dim guidThisPipeRecordID As Guid

        ' Everything that can fail, from building the command to executing it, is inside this Try,
        ' so every error is reported with the table name attached.
        Try
            ' The column list and the VALUES list are in matching order, and every @name here
            ' needs a parameter of the same name added below. SqlClient binds parameters by name,
            ' so the order of the Add calls does not matter, but a missing or misspelled name
            ' makes ExecuteNonQuery fail. Adding a column means editing this string, the parameter
            ' bindings and the method signature together, and repeating the same change in the
            ' other overload.
            strSQL = "INSERT INTO [PileInstallationRecord] (" & _
                    "[PipeRecordID], " & _
                    "[LocationID], " & _
                    "[PipeNumber], " & _
                    "[PileNumber], " & _
                    "[FinalSetPer10Blows], " & _
                    "[FinalSet], " & _
                    "[VerticalityX], " & _
                    "[VerticalityY], " & _
                    "[PipeOffsetX], " & _
                    "[PipeOffsetY], " & _
                    "[Comment], " & _
                    "[OperatorName], " & _
                    "[Signature], " & _
                    "[HammerDrop], " & _
                    "[PipeLength], " & _
                    "[DrivenLength], " & _
                    "[RigPlantNumber], " & _
                    "[TotalDropCount], " & _
                    "[DepthToTopOfSoil], " & _
                    "[IsCompleted], " & _
                    "[IsOriginalPipe], " & _
                    "[CreatedDate], " & _
                    "[ModifiedDate], " & _
                    "[PlatformRL], " & _
                    "[TerminationComment], " & _
                    "[PitchedLength], " & _
                    "[PitchedLength2], " & _
                    "[PitchedLength3], " & _
                    "[SectionCastDate], " & _
                    "[SectionCastDate2], " & _
                    "[SectionCastDate3], " & _
                    "[SectionNo], " & _
                    "[SectionNo2], " & _
                    "[SectionNo3], " & _
                    "[TempCompression], " & _
                    "[Zone], " & _
                    "[IsActive]) " & _
                "VALUES (" & _
                    "@PipeRecordID, " & _
                    "@LocationID, " & _
                    "@PipeNumber, " & _
                    "@PileNumber, " & _
                    "@FinalSetPer10Blows, " & _
                    "@FinalSet, " & _
                    "@VerticalityX, " & _
                    "@VerticalityY, " & _
                    "@PipeOffsetX, " & _
                    "@PipeOffsetY, " & _
                    "@Comment, " & _
                    "@OperatorName, " & _
                    "@Signature, " & _
                    "@HammerDrop, " & _
                    "@PipeLength, " & _
                    "@DrivenLength, " & _
                    "@RigPlantNumber, " & _
                    "@TotalDropCount, " & _
                    "@DepthToTopOfSoil, " & _
                    "@IsCompleted, " & _
                    "@IsOriginalPipe, " & _
                    "@CreatedDate, " & _
                    "@ModifiedDate, " & _
                    "@PlatformRL, " & _
                    "@TerminationComment, " & _
                    "@PitchedLength, " & _
                    "@PitchedLength2, " & _
                    "@PitchedLength3, " & _
                    "@SectionCastDate, " & _
                    "@SectionCastDate2, " & _
                    "@SectionCastDate3, " & _
                    "@SectionNo, " & _
                    "@SectionNo2, " & _
                    "@SectionNo3, " & _
                    "@TempCompression, " & _
                    "@Zone, " & _
                    "@IsActive)"

            ' NewGuid gives a random identifier, so the key is known before the row exists and
            ' does not depend on any database default or identity value.
            guidThisPipeRecordID = System.Guid.NewGuid()
            ' Passing stTransaction enlists the command in the caller's transaction; SqlClient
            ' requires this when the connection has a pending local transaction, and the row stays
            ' uncommitted until the caller commits. Using disposes the command even when
            ' ExecuteNonQuery throws, but it leaves the connection and the transaction open for
            ' the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Binds the generated key as a uniqueidentifier; this is the same value the
                ' function returns at the end.
                scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidThisPipeRecordID
                ' An empty Nullable maps to NULL. When it holds a value, assigning the Nullable
                ' boxes its underlying Guid, so the parameter receives a plain Guid rather than a
                ' Nullable wrapper.
                If (guidLocationID.HasValue = False) Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' Only Nothing becomes NULL. An empty string is not Nothing, so a PipeNumber of ""
                ' is stored as an empty string, not NULL. No Size is set on the NVarChar
                ' parameters, so SqlClient takes the length from each value.
                If (strPipeNumber Is Nothing) Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If (strPileNumber Is Nothing) Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If (strFinalSetPer10Blows Is Nothing) Then
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = strFinalSetPer10Blows
                End If
                If (strFinalSet Is Nothing) Then
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = strFinalSet
                End If
                If (strVerticalityX Is Nothing) Then
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = strVerticalityX
                End If
                If (strVerticalityY Is Nothing) Then
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = strVerticalityY
                End If
                If (strPipeOffsetX Is Nothing) Then
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = strPipeOffsetX
                End If
                If (strPipeOffsetY Is Nothing) Then
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = strPipeOffsetY
                End If
                If (strComment Is Nothing) Then
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If
                If (strOperatorName Is Nothing) Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If (strSignature Is Nothing) Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                ' Every text field here is typed NVarChar, so the text is passed through with no
                ' parsing or validation; a value such as "12a" reaches the database unchanged.
                If (strHammerDrop Is Nothing) Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If
                If (strPipeLength Is Nothing) Then
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = strPipeLength
                End If
                If (strDrivenLength Is Nothing) Then
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = strDrivenLength
                End If
                If (strRigPlantNumber Is Nothing) Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If
                If (strTotalDropCount Is Nothing) Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If
                If (strDepthToTopOfSoil Is Nothing) Then
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = strDepthToTopOfSoil
                End If
                ' Flags use SqlDbType.Bit. True and False are sent as 1 and 0, and an empty
                ' Nullable(Of Boolean) becomes NULL, which keeps "not given" distinct from False
                ' in the stored row.
                If (blnIsCompleted.HasValue = False) Then
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = blnIsCompleted
                End If
                If (blnIsOriginalPipe.HasValue = False) Then
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                End If
                ' Dates are sent as SqlDbType.DateTime, whose range starts far later than
                ' DateTime.MinValue. A value below that range fails when the command executes and
                ' surfaces as the ApplicationException below, while an empty Nullable sends NULL
                ' instead. Neither CreatedDate nor ModifiedDate is filled in here; both come from
                ' the caller.
                If (dtCreatedDate.HasValue = False) Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If (dtModifiedDate.HasValue = False) Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If (strPlatformRL Is Nothing) Then
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                End If
                If (strTerminationComment Is Nothing) Then
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = strTerminationComment
                End If
                ' These three are assigned without the Nothing check used for the fields above, so
                ' each argument goes to its parameter exactly as the caller passed it.
                scCommand.Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strPitchedLength
                scCommand.Parameters.Add("@PitchedLength2", SqlDbType.NVarChar).Value = strPitchedLength2
                scCommand.Parameters.Add("@PitchedLength3", SqlDbType.NVarChar).Value = strPitchedLength3
                ' The three section cast dates follow the same NULL and range rules as
                ' CreatedDate.
                If (dtSectionCastDate.HasValue = False) Then
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate
                End If
                If (dtSectionCastDate2.HasValue = False) Then
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = dtSectionCastDate2
                End If
                If (dtSectionCastDate3.HasValue = False) Then
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = dtSectionCastDate3
                End If
                ' The SectionNo values, TempCompression and Zone are also assigned directly with
                ' no Nothing check, the same as the pitched lengths.
                scCommand.Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                scCommand.Parameters.Add("@SectionNo2", SqlDbType.NVarChar).Value = strSectionNo2
                scCommand.Parameters.Add("@SectionNo3", SqlDbType.NVarChar).Value = strSectionNo3
                scCommand.Parameters.Add("@TempCompression", SqlDbType.NVarChar).Value = strTempCompression
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                ' IsActive is a plain Boolean, so this column is never sent as NULL: False is
                ' stored as 0 and True as 1.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                ' Runs the single INSERT. The affected-row count it returns is ignored, so success
                ' is judged only by the absence of an exception.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Rethrows a thread abort unchanged with Throw, which keeps its original stack trace,
            ' instead of wrapping it like the other errors below.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a SqlException from the server, is wrapped in an
            ' ApplicationException. Its message names the method and the table, and its
            ' InnerException keeps the original error for callers that need the details. No
            ' rollback happens here; whether to roll back the transaction is the caller's
            ' decision.
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: Error inserting record to table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        ' Reached only when the insert ran without an exception.
        Return guidThisPipeRecordID
    End Function

    ''' <summary>
    ''' Runs the same insert as the overload above, except that the caller supplies PipeRecordID, so
    ''' nothing is returned. The key is not checked here; if the table refuses it, for example as a
    ''' duplicate, the server error is wrapped in the ApplicationException below.
    ''' </summary>
    Public Shared Overloads Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal guidPipeRecordID As Guid, _
            ByVal guidLocationID As Nullable(Of Guid), _
            ByVal strPipeNumber As String, _
            ByVal strPileNumber As String, _
            ByVal strFinalSetPer10Blows As String, _
            ByVal strFinalSet As String, _
            ByVal strVerticalityX As String, _
            ByVal strVerticalityY As String, _
            ByVal strPipeOffsetX As String, _
            ByVal strPipeOffsetY As String, _
            ByVal strComment As String, _
            ByVal strOperatorName As String, _
            ByVal strSignature As String, _
            ByVal strHammerDrop As String, _
            ByVal strPipeLength As String, _
            ByVal strDrivenLength As String, _
            ByVal strRigPlantNumber As String, _
            ByVal strTotalDropCount As String, _
            ByVal strDepthToTopOfSoil As String, _
            ByVal blnIsCompleted As Nullable(Of Boolean), _
            ByVal blnIsOriginalPipe As Nullable(Of Boolean), _
            ByVal dtCreatedDate As Nullable(Of DateTime), _
            ByVal dtModifiedDate As Nullable(Of DateTime), _
            ByVal strPlatformRL As String, _
            ByVal strTerminationComment As String, _
            ByVal strPitchedLength As String, _
            ByVal strPitchedLength2 As String, _
            ByVal strPitchedLength3 As String, _
            ByVal dtSectionCastDate As Nullable(Of DateTime), _
            ByVal dtSectionCastDate2 As Nullable(Of DateTime), _
            ByVal dtSectionCastDate3 As Nullable(Of DateTime), _
            ByVal strSectionNo As String, _
            ByVal strSectionNo2 As String, _
            ByVal strSectionNo3 As String, _
            ByVal strTempCompression As String, _
            ByVal strZone As String, _
            ByVal blnIsActive As Boolean)
        ' No local key variable is needed here, because guidPipeRecordID is bound directly.
        Dim strSQL As String
        ' Uses the same error handling as the first overload: everything up to and including
        ' ExecuteNonQuery is inside the Try.
        Try
            ' Must stay identical, in columns and placeholders, to the statement in the first
            ' overload. The two are separate copies, so a change to one has to be repeated in the
            ' other.
            strSQL = "INSERT INTO [PileInstallationRecord] (" & _
                    "[PipeRecordID], " & _
                    "[LocationID], " & _
                    "[PipeNumber], " & _
                    "[PileNumber], " & _
                    "[FinalSetPer10Blows], " & _
                    "[FinalSet], " & _
                    "[VerticalityX], " & _
                    "[VerticalityY], " & _
                    "[PipeOffsetX], " & _
                    "[PipeOffsetY], " & _
                    "[Comment], " & _
                    "[OperatorName], " & _
                    "[Signature], " & _
                    "[HammerDrop], " & _
                    "[PipeLength], " & _
                    "[DrivenLength], " & _
                    "[RigPlantNumber], " & _
                    "[TotalDropCount], " & _
                    "[DepthToTopOfSoil], " & _
                    "[IsCompleted], " & _
                    "[IsOriginalPipe], " & _
                    "[CreatedDate], " & _
                    "[ModifiedDate], " & _
                    "[PlatformRL], " & _
                    "[TerminationComment], " & _
                    "[PitchedLength], " & _
                    "[PitchedLength2], " & _
                    "[PitchedLength3], " & _
                    "[SectionCastDate], " & _
                    "[SectionCastDate2], " & _
                    "[SectionCastDate3], " & _
                    "[SectionNo], " & _
                    "[SectionNo2], " & _
                    "[SectionNo3], " & _
                    "[TempCompression], " & _
                    "[Zone], " & _
                    "[IsActive]) " & _
                "VALUES (" & _
                    "@PipeRecordID, " & _
                    "@LocationID, " & _
                    "@PipeNumber, " & _
                    "@PileNumber, " & _
                    "@FinalSetPer10Blows, " & _
                    "@FinalSet, " & _
                    "@VerticalityX, " & _
                    "@VerticalityY, " & _
                    "@PipeOffsetX, " & _
                    "@PipeOffsetY, " & _
                    "@Comment, " & _
                    "@OperatorName, " & _
                    "@Signature, " & _
                    "@HammerDrop, " & _
                    "@PipeLength, " & _
                    "@DrivenLength, " & _
                    "@RigPlantNumber, " & _
                    "@TotalDropCount, " & _
                    "@DepthToTopOfSoil, " & _
                    "@IsCompleted, " & _
                    "@IsOriginalPipe, " & _
                    "@CreatedDate, " & _
                    "@ModifiedDate, " & _
                    "@PlatformRL, " & _
                    "@TerminationComment, " & _
                    "@PitchedLength, " & _
                    "@PitchedLength2, " & _
                    "@PitchedLength3, " & _
                    "@SectionCastDate, " & _
                    "@SectionCastDate2, " & _
                    "@SectionCastDate3, " & _
                    "@SectionNo, " & _
                    "@SectionNo2, " & _
                    "@SectionNo3, " & _
                    "@TempCompression, " & _
                    "@Zone, " & _
                    "@IsActive)"

            ' Enlisted in the caller's transaction exactly as in the first overload. The command
            ' is disposed on exit, while the connection and the transaction are left open.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's GUID goes in unchanged; this is the only binding that differs from
                ' the first overload.
                scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                If (guidLocationID.HasValue = False) Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If (strPipeNumber Is Nothing) Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If (strPileNumber Is Nothing) Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If (strFinalSetPer10Blows Is Nothing) Then
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = strFinalSetPer10Blows
                End If
                If (strFinalSet Is Nothing) Then
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = strFinalSet
                End If
                If (strVerticalityX Is Nothing) Then
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = strVerticalityX
                End If
                If (strVerticalityY Is Nothing) Then
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = strVerticalityY
                End If
                If (strPipeOffsetX Is Nothing) Then
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = strPipeOffsetX
                End If
                If (strPipeOffsetY Is Nothing) Then
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = strPipeOffsetY
                End If
                If (strComment Is Nothing) Then
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If
                If (strOperatorName Is Nothing) Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If (strSignature Is Nothing) Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                If (strHammerDrop Is Nothing) Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If
                If (strPipeLength Is Nothing) Then
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = strPipeLength
                End If
                If (strDrivenLength Is Nothing) Then
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = strDrivenLength
                End If
                If (strRigPlantNumber Is Nothing) Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If
                If (strTotalDropCount Is Nothing) Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If
                If (strDepthToTopOfSoil Is Nothing) Then
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = strDepthToTopOfSoil
                End If
                ' Flags and dates follow the same rules as in the first overload: an empty
                ' Nullable means NULL, and a date outside the SQL datetime range fails at
                ' execution.
                If (blnIsCompleted.HasValue = False) Then
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = blnIsCompleted
                End If
                If (blnIsOriginalPipe.HasValue = False) Then
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                End If
                If (dtCreatedDate.HasValue = False) Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If (dtModifiedDate.HasValue = False) Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If (strPlatformRL Is Nothing) Then
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                End If
                If (strTerminationComment Is Nothing) Then
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = strTerminationComment
                End If
                ' Passed straight through without a Nothing check, matching how the first overload
                ' handles these fields.
                scCommand.Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strPitchedLength
                scCommand.Parameters.Add("@PitchedLength2", SqlDbType.NVarChar).Value = strPitchedLength2
                scCommand.Parameters.Add("@PitchedLength3", SqlDbType.NVarChar).Value = strPitchedLength3
                If (dtSectionCastDate.HasValue = False) Then
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate
                End If
                If (dtSectionCastDate2.HasValue = False) Then
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = dtSectionCastDate2
                End If
                If (dtSectionCastDate3.HasValue = False) Then
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = dtSectionCastDate3
                End If
                ' The SectionNo values, TempCompression and Zone are assigned directly here too,
                ' so both overloads pass these arguments through the same way.
                scCommand.Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                scCommand.Parameters.Add("@SectionNo2", SqlDbType.NVarChar).Value = strSectionNo2
                scCommand.Parameters.Add("@SectionNo3", SqlDbType.NVarChar).Value = strSectionNo3
                scCommand.Parameters.Add("@TempCompression", SqlDbType.NVarChar).Value = strTempCompression
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                ' IsActive is a required Boolean in both overloads, so every inserted row gets 0
                ' or 1 in this column.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                ' Executes the insert; as in the first overload, the returned row count is not
                ' checked.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in the first overload.
            Throw
        Catch ex As Exception
            ' The message text matches the first overload word for word, so it does not say which
            ' overload failed; the InnerException still carries the original error.
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: Error inserting record to table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

End Class ' clsDBPileInstallationRecord
