Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding

    ''' <summary>
    ''' Insert a record, optionally using a transaction object
    ''' </summary>
    Public Overloads Shared Function Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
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
            ByVal dtStartDate As System.Nullable(Of DateTime), _
            ByVal strWelderSignature As String, _
            ByVal dtWelderSignDate As System.Nullable(Of DateTime), _
            ByVal strInspectorSignature As String, _
            ByVal dtInspectorSignDate As System.Nullable(Of DateTime), _
            ByVal dtCreatedDate As System.Nullable(Of DateTime), _
            ByVal dtModifiedDate As System.Nullable(Of DateTime), _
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
            ByVal strPileDiameter As String _
        ) _
                As System.Guid
        ' Declared outside the Try so the value is still in scope at the Return, after the Using
        ' block and the handlers have finished.
        Dim guidWeldingID As System.Guid
        ' The connection must already be open. This method neither opens nor closes it, so the
        ' caller owns its lifetime. When a transaction is passed, commit or rollback is also left
        ' to the caller, even when this insert fails. If the connection has a pending local
        ' transaction and stTransaction is Nothing, SqlClient refuses to run the command.
        Try
            ' The column list and the VALUES list pair up by position, so each of the 42 columns
            ' takes the parameter at the same place. Every @name here must also be added below
            ' with exactly the same spelling, or SQL Server rejects the statement. A new column
            ' needs an entry in both lists and one more parameter.
            Dim strSQL As String = "INSERT INTO [Welding] ([WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter]) VALUES (@WeldingID, @PileNumber, @PipeNumber, @LocationID, @IsVerticalitySquare, @IsSunny, @IsOvercast, @IsCold, @IsWet, @IsRaining, @IsCleanWithBrush, @IsCleanUseGrinder, @IsSandBlast, @IsPreheat, @IsOther, @PileSurfaceOther, @WeldProcedure, @WelderName, @WeldDescription, @WeldVisuallyInspected, @WeldMeetInspection, @InspectionComment, @StartDate, @WelderSignature, @WelderSignDate, @InspectorSignature, @InspectorSignDate, @CreatedDate, @ModifiedDate, @WeldBatchNo, @WeldVerticalityH, @WeldVerticalityV, @WeldWithInToleranceH, @WeldWithInToleranceV, @SpliceVerticalityH, @SpliceVerticalityV, @SpliceWithInToleranceH, @SpliceWithInToleranceV, @IsWeldInspected, @PipeExtensionID, @PileLength, @PileDiameter)"
            ' The key is made here in the client rather than by the database, so the caller gets
            ' the new ID without a second query. Each call makes a fresh value, so two calls with
            ' identical data store two separate rows.
            guidWeldingID = System.Guid.NewGuid
            ' Create the command object with the parameters
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)
                ' This is the only parameter with no null branch, so the key column always
                ' receives the generated value.
                cmdToExecute.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strPileNumber Is Nothing Then
                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
                    ' statement then fails. DBNull.Value is what stores a database NULL. Only
                    ' Nothing maps to NULL; any other string is stored unchanged.
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    ' No Size is set, so the parameter length follows the string passed. A value
                    ' longer than the column allows surfaces as a SQL error and is rethrown as the
                    ' ApplicationException below.
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strPipeNumber Is Nothing Then
                    cmdToExecute.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If guidLocationID.HasValue = False Then
                    cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    ' Assigning the Nullable boxes its underlying Guid, so the parameter holds a
                    ' plain Guid.
                    cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsVerticalitySquare.HasValue = False Then
                    ' Bit columns are three-state here: True stores 1, False stores 0, and Nothing
                    ' stores NULL, which is a separate state from 0.
                    cmdToExecute.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsSunny.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsOvercast.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsCold.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsCold", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsWet.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsWet", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsRaining.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsCleanWithBrush.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsCleanUseGrinder.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsSandBlast.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsPreheat.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsOther.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsOther", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strPileSurfaceOther Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWeldProcedure Is Nothing Then
                    cmdToExecute.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWelderName Is Nothing Then
                    cmdToExecute.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWeldDescription Is Nothing Then
                    cmdToExecute.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnWeldVisuallyInspected.HasValue = False Then
                    cmdToExecute.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnWeldMeetInspection.HasValue = False Then
                    cmdToExecute.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strInspectionComment Is Nothing Then
                    cmdToExecute.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If dtStartDate.HasValue = False Then
                    ' SqlDbType.DateTime covers a narrower range than .NET DateTime and starts
                    ' well after DateTime.MinValue. A value outside that range makes the command
                    ' fail, and the failure is rethrown as an ApplicationException. Times are also
                    ' rounded to steps of about 3 ms, so a value read back can differ slightly
                    ' from the one passed. The same limits apply to the sign, created and modified
                    ' dates below.
                    cmdToExecute.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWelderSignature Is Nothing Then
                    cmdToExecute.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If dtWelderSignDate.HasValue = False Then
                    cmdToExecute.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strInspectorSignature Is Nothing Then
                    cmdToExecute.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If dtInspectorSignDate.HasValue = False Then
                    cmdToExecute.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If dtCreatedDate.HasValue = False Then
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    ' CreatedDate and ModifiedDate are stored as the caller gives them. Nothing
                    ' here stamps the current time, so passing Nothing leaves these columns NULL.
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If dtModifiedDate.HasValue = False Then
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWeldBatchNo Is Nothing Then
                    cmdToExecute.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWeldVerticalityH Is Nothing Then
                    ' Verticality readings are stored as text with no numeric parsing or range
                    ' check here. Whatever format the caller passes is what later readers get
                    ' back.
                    cmdToExecute.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerticalityH
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strWeldVerticalityV Is Nothing Then
                    cmdToExecute.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerticalityV
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnWeldWithInToleranceH.HasValue = False Then
                    cmdToExecute.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnWeldWithInToleranceV.HasValue = False Then
                    cmdToExecute.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strSpliceVerticalityH Is Nothing Then
                    cmdToExecute.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = strSpliceVerticalityH
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strSpliceVerticalityV Is Nothing Then
                    cmdToExecute.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = strSpliceVerticalityV
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnSpliceWithInToleranceH.HasValue = False Then
                    cmdToExecute.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnSpliceWithInToleranceV.HasValue = False Then
                    cmdToExecute.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If blnIsWeldInspected.HasValue = False Then
                    cmdToExecute.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If guidPipeExtensionID.HasValue = False Then
                    cmdToExecute.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strPileLength Is Nothing Then
                    ' Length and diameter are likewise kept as text, in whatever format and unit
                    ' the caller passes.
                    cmdToExecute.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                End If

                ' Set parameter value, using DBNull if the passed-in value is Nothing
                If strPileDiameter Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If

                ' Execute the command
                cmdToExecute.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' See link for why we have to catch this error
            ' ms-help://MS.VSCC.v90/MS.MSDN.v90/MS.WindowsDesktop.v90.en/dv_fxfundamentals/html/f6dbbd50-a0be-425d-ba3c-4a8d1b8f9b18.htm
            Throw

        Catch ex As System.Exception
            ' Every failure other than ThreadAbortException is wrapped in an ApplicationException
            ' that names the method and table and keeps the original as InnerException. That
            ' includes a closed connection, a mismatched transaction, a constraint violation or an
            ' out-of-range date. ThreadAbortException is rethrown as is, because the runtime
            ' raises it again at the end of any handler that catches it, and wrapping it would
            ' only hide it.
            Throw New System.ApplicationException( _
                "clsDBWelding.Insert: Error inserting record to table """ & "Welding" & """: " & ex.Message, ex)
        End Try

        ' Reached only after ExecuteNonQuery returned without error, so the ID never names a row
        ' that failed to insert. Inside a transaction, the row still disappears if the caller
        ' later rolls back.
        Return guidWeldingID

    End Function

End Class
