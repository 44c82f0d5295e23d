' Writes changes to one row of the Welding table, chosen by WeldingID, through SQL Server using
' System.Data.SqlClient. The two Shared overloads follow the same path: build the UPDATE text,
' open a connection from g_strConnectionString, bind @WeldingID and the value parameters, run
' ExecuteNonQuery, and wrap any failure in an ApplicationException prefixed with the method name.
' The first overload rewrites every column it lists from its arguments, so callers must pass
' current values for fields they mean to keep. The second writes only the columns named by the
' SqlParameter objects it is given. No state is kept between calls, and each call opens and
' disposes its own connection.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method update a record in the Welding table.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Shared Sub Update(ByVal guidWeldingID As System.Guid, _
                                       ByVal strPileNumber As String, _
                                       ByVal strPipeNumber As String, _
                                       ByVal guidLocationID As System.Nullable(Of System.Guid), _
                                       ByVal blnIsVerticalitySquare As System.Nullable(Of Boolean), _
                                       ByVal blnIsSunny As System.Nullable(Of Boolean), _
                                       ByVal blnIsOvercast As System.Nullable(Of Boolean), _
                                       ByVal blnIsCold As System.Nullable(Of Boolean), _
                                       ByVal blnIsWet As System.Nullable(Of Boolean), _
                                       ByVal blnIsRaining As System.Nullable(Of Boolean), _
                                       ByVal blnIsCleanWithBrush As System.Nullable(Of Boolean), _
                                       ByVal blnIsCleanUseGrinder As System.Nullable(Of Boolean), _
                                       ByVal blnIsSandBlast As System.Nullable(Of Boolean), _
                                       ByVal blnIsPreheat As System.Nullable(Of Boolean), _
                                       ByVal blnIsOther As System.Nullable(Of Boolean), _
                                       ByVal strPileSurfaceOther As String, _
                                       ByVal strWeldProcedure As String, _
                                       ByVal strWelderName As String, _
                                       ByVal strWeldDescription As String, _
                                       ByVal blnWeldVisuallyInspected As System.Nullable(Of Boolean), _
                                       ByVal blnWeldMeetInspection As System.Nullable(Of Boolean), _
                                       ByVal strInspectionComment As String, _
                                       ByVal dtStartDate As System.Nullable(Of Date), _
                                       ByVal strWelderSignature As String, _
                                       ByVal dtWelderSignDate As System.Nullable(Of Date), _
                                       ByVal strInspectorSignature As String, _
                                       ByVal dtInspectorSignDate As System.Nullable(Of Date), _
                                       ByVal dtCreatedDate As System.Nullable(Of Date), _
                                       ByVal dtModifiedDate As System.Nullable(Of Date), _
                                       ByVal strWeldBatchNo As String, _
                                       ByVal strWeldVerticalityH As String, _
                                       ByVal strWeldVerticalityV As String, _
                                       ByVal blnWeldWithInToleranceH As System.Nullable(Of Boolean), _
                                       ByVal blnWeldWithInToleranceV As System.Nullable(Of Boolean), _
                                       ByVal strSpliceVerticalityH As String, _
                                       ByVal strSpliceVerticalityV As String, _
                                       ByVal blnSpliceWithInToleranceH As System.Nullable(Of Boolean), _
                                       ByVal blnSpliceWithInToleranceV As System.Nullable(Of Boolean), _
                                       ByVal blnIsWeldInspected As System.Nullable(Of Boolean), _
                                       ByVal guidPipeExtensionID As System.Nullable(Of System.Guid), _
                                       ByVal strPileLength As String, _
                                       ByVal strPileDiameter As String)
        ' The Try covers building the text, opening the connection, binding and executing, so
        ' every failure reaches the Catch blocks below. A ThreadAbortException passes through
        ' unchanged, and every other exception is rewrapped.
        Try
            ' The statement sets every listed column, so there is no "leave unchanged" option
            ' here: a Nothing argument becomes NULL in that column, CreatedDate included. A caller
            ' changing only WelderName must still pass every other current value, or use the
            ' ParamArray overload below. Each @ placeholder must have a parameter of the same name
            ' added below, or the server rejects the command when it runs.
            Dim strSQL As String = "UPDATE [Welding] " & _
                                   "SET [PileNumber] = @PileNumber, " & _
                                       "[PipeNumber] = @PipeNumber, " & _
                                       "[LocationID] = @LocationID, " & _
                                       "[IsVerticalitySquare] = @IsVerticalitySquare, " & _
                                       "[IsSunny] = @IsSunny, " & _
                                       "[IsOvercast] = @IsOvercast, " & _
                                       "[IsCold] = @IsCold, " & _
                                       "[IsWet] = @IsWet, " & _
                                       "[IsRaining] = @IsRaining, " & _
                                       "[IsCleanWithBrush] = @IsCleanWithBrush, " & _
                                       "[IsCleanUseGrinder] = @IsCleanUseGrinder, " & _
                                       "[IsSandBlast] = @IsSandBlast, " & _
                                       "[IsPreheat] = @IsPreheat, " & _
                                       "[IsOther] = @IsOther, " & _
                                       "[PileSurfaceOther] = @PileSurfaceOther, " & _
                                       "[WeldProcedure] = @WeldProcedure, " & _
                                       "[WelderName] = @WelderName, " & _
                                       "[WeldDescription] = @WeldDescription, " & _
                                       "[WeldVisuallyInspected] = @WeldVisuallyInspected, " & _
                                       "[WeldMeetInspection] = @WeldMeetInspection, " & _
                                       "[InspectionComment] = @InspectionComment, " & _
                                       "[StartDate] = @StartDate, " & _
                                       "[WelderSignature] = @WelderSignature, " & _
                                       "[WelderSignDate] = @WelderSignDate, " & _
                                       "[InspectorSignature] = @InspectorSignature, " & _
                                       "[InspectorSignDate] = @InspectorSignDate, " & _
                                       "[CreatedDate] = @CreatedDate, " & _
                                       "[ModifiedDate] = @ModifiedDate, " & _
                                       "[WeldBatchNo] = @WeldBatchNo, " & _
                                       "[WeldVerticalityH] = @WeldVerticalityH, " & _
                                       "[WeldVerticalityV] = @WeldVerticalityV, " & _
                                       "[WeldWithInToleranceH] = @WeldWithInToleranceH, " & _
                                       "[WeldWithInToleranceV] = @WeldWithInToleranceV, " & _
                                       "[SpliceVerticalityH] = @SpliceVerticalityH, " & _
                                       "[SpliceVerticalityV] = @SpliceVerticalityV, " & _
                                       "[SpliceWithInToleranceH] = @SpliceWithInToleranceH, " & _
                                       "[SpliceWithInToleranceV] = @SpliceWithInToleranceV, " & _
                                       "[IsWeldInspected] = @IsWeldInspected, " & _
                                       "[PipeExtensionID] = @PipeExtensionID, " & _
                                       "[PileLength] = @PileLength, " & _
                                       "[PileDiameter] = @PileDiameter " & _
                                   "WHERE [WeldingID] = @WeldingID"

            ' Create the connection to the database
            Using sqlConnection As New SqlConnection(g_strConnectionString)

                ' Open the database connection
                sqlConnection.Open()

                ' SqlClient binds parameters by name, so the Add calls below need not follow the
                ' order of the SET list. ExecuteNonQuery's row count is discarded, so a WeldingID
                ' that matches no row updates nothing and raises no error.
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

                    ' Add the SQL parameters
                    sqlCommand.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                    ' Every value goes through the same two-way choice. A missing value (a Nothing
                    ' string, or a Nullable without HasValue) is bound as DBNull.Value, and
                    ' anything else is bound as itself. DBNull is needed because SqlClient treats
                    ' a parameter whose Value is Nothing as not supplied, so the command would
                    ' fail instead of storing NULL.
                    If strPileNumber Is Nothing Then
                        ' A Nothing pile number clears the stored PileNumber to NULL.
                        sqlCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' An empty string "" is not Nothing, so it is stored as an empty string
                        ' rather than NULL. No size is set on these NVarChar parameters, so
                        ' SqlClient takes the length from the string passed.
                        sqlCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' PipeNumber follows the same Nothing-to-NULL rule as PileNumber.
                    If strPipeNumber Is Nothing Then
                        sqlCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    ' HasValue False means NULL in LocationID. A Nullable holding Guid.Empty does
                    ' have a value and is written as that Guid, not as NULL.
                    If Not guidLocationID.HasValue Then
                        sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' This branch runs only when HasValue is True, so assigning the Nullable
                        ' to the Object Value boxes the underlying Guid.
                        sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' Boolean flags map to Bit, with True stored as 1 and False as 0. A Nullable
                    ' with no value becomes NULL, so each flag column keeps three states.
                    If Not blnIsVerticalitySquare.HasValue Then
                        sqlCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                    End If
                    ' IsSunny through IsRaining are bound one by one with the same three-state
                    ' rule. Nothing here makes them exclusive, so several can be True in the same
                    ' row.
                    If Not blnIsSunny.HasValue Then
                        sqlCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                    End If
                    If Not blnIsOvercast.HasValue Then
                        sqlCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                    End If
                    If Not blnIsCold.HasValue Then
                        sqlCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                    End If
                    If Not blnIsWet.HasValue Then
                        sqlCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                    End If
                    If Not blnIsRaining.HasValue Then
                        sqlCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                    End If
                    ' IsCleanWithBrush through IsOther use the same Bit rule, each independent of
                    ' the others.
                    If Not blnIsCleanWithBrush.HasValue Then
                        sqlCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                    End If
                    If Not blnIsCleanUseGrinder.HasValue Then
                        sqlCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                    End If
                    If Not blnIsSandBlast.HasValue Then
                        sqlCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                    End If
                    If Not blnIsPreheat.HasValue Then
                        sqlCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                    End If
                    If Not blnIsOther.HasValue Then
                        sqlCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                    End If
                    ' PileSurfaceOther is bound on its own and is not checked against blnIsOther.
                    ' Text can be stored here while IsOther is False or NULL.
                    If strPileSurfaceOther Is Nothing Then
                        sqlCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                    End If
                    ' WeldProcedure, WelderName and WeldDescription are sent exactly as given. No
                    ' trimming or other change happens here, so leading or trailing spaces are
                    ' stored too.
                    If strWeldProcedure Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                    End If
                    If strWelderName Is Nothing Then
                        sqlCommand.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    End If
                    If strWeldDescription Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                    End If
                    ' WeldVisuallyInspected and WeldMeetInspection are written separately. Nothing
                    ' here requires one to be set before the other, or makes them agree.
                    If Not blnWeldVisuallyInspected.HasValue Then
                        sqlCommand.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                    End If
                    If Not blnWeldMeetInspection.HasValue Then
                        sqlCommand.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                    End If
                    ' InspectionComment is stored as given. It is not tied to either inspection
                    ' flag above.
                    If strInspectionComment Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    End If
                    ' Dates use SqlDbType.DateTime, whose range is narrower than the .NET Date
                    ' type. An out-of-range value such as Date.MinValue makes the call fail, and
                    ' that error is wrapped by the handler below.
                    If Not dtStartDate.HasValue Then
                        sqlCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' The Date is sent as is, with its time of day. No time-zone conversion
                        ' happens here.
                        sqlCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    End If
                    ' The signature text and its sign date are bound separately. A signature can
                    ' be stored without a date, or a date without a signature.
                    If strWelderSignature Is Nothing Then
                        sqlCommand.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                    End If
                    If Not dtWelderSignDate.HasValue Then
                        sqlCommand.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                    End If
                    ' InspectorSignature and InspectorSignDate follow the same independent rule as
                    ' the welder pair.
                    If strInspectorSignature Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                    End If
                    If Not dtInspectorSignDate.HasValue Then
                        sqlCommand.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                    End If
                    ' CreatedDate is overwritten like any other column. To keep it, the caller
                    ' must pass back the stored value, because Nothing erases it.
                    If Not dtCreatedDate.HasValue Then
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    ' ModifiedDate is not stamped here. It holds whatever the caller passes, and
                    ' Nothing stores NULL.
                    If Not dtModifiedDate.HasValue Then
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' WeldBatchNo is stored as text exactly as passed.
                    If strWeldBatchNo Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                    End If
                    ' The verticality values are text columns and are not parsed here. A reading
                    ' such as "1.5" is stored as those characters, and non-numeric text is
                    ' accepted just the same.
                    If strWeldVerticalityH Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerticalityH
                    End If
                    If strWeldVerticalityV Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerticalityV
                    End If
                    ' The tolerance flags are stored as the caller gives them. They are not worked
                    ' out from the verticality text, so the two can disagree.
                    If Not blnWeldWithInToleranceH.HasValue Then
                        sqlCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                    End If
                    If Not blnWeldWithInToleranceV.HasValue Then
                        sqlCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                    End If
                    ' The splice verticality pair follows the same text rule as the weld pair
                    ' above.
                    If strSpliceVerticalityH Is Nothing Then
                        sqlCommand.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = strSpliceVerticalityH
                    End If
                    If strSpliceVerticalityV Is Nothing Then
                        sqlCommand.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = strSpliceVerticalityV
                    End If
                    ' The splice tolerance flags are independent three-state Bits, like the weld
                    ' ones.
                    If Not blnSpliceWithInToleranceH.HasValue Then
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                    End If
                    If Not blnSpliceWithInToleranceV.HasValue Then
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                    End If
                    ' IsWeldInspected is a separate column from WeldVisuallyInspected, and no rule
                    ' here links the two.
                    If Not blnIsWeldInspected.HasValue Then
                        sqlCommand.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                    End If
                    ' PipeExtensionID follows the Nullable Guid rule: no value gives NULL, and
                    ' Guid.Empty is stored as a real Guid.
                    If Not guidPipeExtensionID.HasValue Then
                        sqlCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    End If
                    ' PileLength and PileDiameter are bound as NVarChar. A value like "12.5" is
                    ' kept as text, with no unit or number check.
                    If strPileLength Is Nothing Then
                        sqlCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                    End If
                    If strPileDiameter Is Nothing Then
                        sqlCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If

                    ' Execute the SQL
                    sqlCommand.ExecuteNonQuery()

                End Using

                ' Close the database connection
                sqlConnection.Close()

            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' Rethrowing keeps a thread abort out of the general handler, so it propagates as
            ' itself and is not reported as a database error.
            Throw
        Catch Ex As System.Exception
            ' Every other exception becomes an ApplicationException whose message starts with
            ' "clsDBWelding.Update: Error updating record in table "Welding": " followed by the
            ' original message. This includes SqlException, date-range errors and connection
            ' failures. The original exception stays reachable through InnerException.
            Throw New System.ApplicationException("clsDBWelding.Update: " & _
                                                  "Error updating record in table ""Welding"": " & Ex.Message, Ex)
        Finally

        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method update a record in the Welding table.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Shared Sub Update(ByVal guidWeldingID As System.Guid, _
                                       ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        ' One "[Column] = @Column" fragment is collected per supplied parameter, in argument
        ' order. These fragments become the SET clause.
        Dim lstUpdates As New List(Of String)
        Dim strSQL As String

        ' The name check below is inside this Try, so its exception is wrapped too. For a
        ' parameter named "WelderName", the caller sees "clsDBWelding.Update: Error updating
        ' record in table "Welding": Parameter name missing leading '@'. Parameter: WelderName".
        Try

            ' Column names come from parameter names, so each SqlParameter must be named as a
            ' Welding column with a leading @. If aspParams is empty the loop does nothing and the
            ' SET clause is empty, which the server rejects when the command runs. A Nothing
            ' element fails on ParameterName, and that error is wrapped below.
            For Each spCurr As SqlParameter In aspParams
                ' Checking the name before building any SQL means no statement is sent unless
                ' every parameter name starts with @.
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                   "Parameter: " & spCurr.ParameterName)
                End If
                ' Example: "@WelderName" gives "[WelderName] = @WelderName". TrimStart removes
                ' every leading '@', and the placeholder keeps the full parameter name, so it
                ' always matches the parameter added later.
                lstUpdates.Add("[" & spCurr.ParameterName.TrimStart("@"c) & "] = " & spCurr.ParameterName)
            Next spCurr

            ' With parameters @WelderName and @IsWet this builds "UPDATE [Welding] SET
            ' [WelderName] = @WelderName, [IsWet] = @IsWet WHERE [WeldingID] = @WeldingID". A
            ' caller parameter named @WeldingID would appear in SET as well, alongside the
            ' @WeldingID added below.
            strSQL = "UPDATE [Welding] " & _
                     "SET " & String.Join(", ", lstUpdates.ToArray()) & " " & _
                     "WHERE [WeldingID] = @WeldingID"

            ' Create the connection to the database
            Using sqlConnection As New SqlConnection(g_strConnectionString)

                ' Open the database connection
                sqlConnection.Open()

                ' Connection and command handling match the first overload. Both Using blocks
                ' dispose their objects even when binding or execution throws.
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

                    ' Add the SQL parameters
                    sqlCommand.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                    ' The caller's own SqlParameter objects are added, so their type, size and
                    ' Value are used as given. A null must already be DBNull.Value, because a
                    ' Value of Nothing counts as not supplied. AddRange rejects a parameter
                    ' already held by another SqlParameterCollection, and that error is wrapped
                    ' below.
                    sqlCommand.Parameters.AddRange(aspParams)

                    ' Execute the SQL
                    sqlCommand.ExecuteNonQuery()

                End Using

                ' Close the database connection
                sqlConnection.Close()

            End Using

        Catch Ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on as itself, as in the first overload.
            Throw
        Catch Ex As System.Exception
            ' Every other failure, including a name-check error, an empty SET clause or an
            ' AddRange rejection, is wrapped with the same method-name prefix. The original
            ' exception is kept as InnerException.
            Throw New System.ApplicationException("clsDBWelding.Update: " & _
                                                  "Error updating record in table ""Welding"": " & Ex.Message, Ex)
        Finally

        End Try

    End Sub

End Class
