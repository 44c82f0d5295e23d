' Writes one new row into the Welding table from values the caller supplies, using a single
' parameterized INSERT that names every column and gives each a matching @-placeholder. The Insert
' sub opens its own connection from g_strConnectionString, adds one SqlParameter per column, runs
' the statement once, and disposes both the command and the connection through Using blocks. Each
' optional argument is checked before its parameter is added: a missing string or an empty
' Nullable becomes DBNull.Value, and any other value is passed through unchanged. Nothing is
' returned and the caller chooses the WeldingID. Any failure reaches the caller as an
' ApplicationException, except a thread abort, which passes through untouched.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBWelding

#Region "Insert"
'**********************************************************************************
'Description	: This sub will be used to insert records into table "Welding".
'**********************************************************************************
    Public Shared Overloads Sub Insert(ByVal guidWeldingID As Guid, ByVal strPileNumber As String, ByVal strPipeNumber As String, ByVal guidLocationID As Nullable(Of Guid), _
        ByVal blnIsVerticalitySquare As Nullable(Of Boolean), ByVal blnIsSunny As Nullable(Of Boolean), ByVal blnIsOvercast As Nullable(Of Boolean), _
        ByVal blnIsCold As Nullable(Of Boolean), ByVal blnIsWet As Nullable(Of Boolean), ByVal blnIsRaining As Nullable(Of Boolean), ByVal blnIsCleanWithBrush As Nullable(Of Boolean), _
        ByVal blnIsCleanUseGrinder As Nullable(Of Boolean), ByVal blnIsSandBlast As Nullable(Of Boolean), ByVal blnIsPreheat As Nullable(Of Boolean), _
        ByVal blnIsOther As Nullable(Of Boolean), ByVal strPileSurfaceOther As String, ByVal strWeldProcedure As String, ByVal strWelderName As String, _
        ByVal strWeldDescription As String, ByVal blnWeldVisuallyInspected As Nullable(Of Boolean), ByVal blnWeldMeetInspection As Nullable(Of Boolean), _
        ByVal strInspectionComment As String, ByVal dtStartDate As Nullable(Of DateTime), ByVal strWelderSignature As String, ByVal dtWelderSignDate As Nullable(Of DateTime), _
        ByVal strInspectorSignature As String, ByVal dtInspectorSignDate As Nullable(Of DateTime), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strWeldBatchNo As String, ByVal strWeldVerticalityH As String, ByVal strWeldVerticalityV As String, ByVal blnWeldWithInToleranceH As Nullable(Of Boolean), _
        ByVal blnWeldWithInToleranceV As Nullable(Of Boolean), ByVal strSpliceVerticalityH As String, ByVal strSpliceVerticalityV As String, ByVal blnSpliceWithInToleranceH As Nullable(Of Boolean), _
        ByVal blnSpliceWithInToleranceV As Nullable(Of Boolean), ByVal blnIsWeldInspected As Nullable(Of Boolean), ByVal guidPipeExtensionID As Nullable(Of Guid), _
        ByVal strPileLength As String, ByVal strPileDiameter As String)

        ' Everything from building the SQL to ExecuteNonQuery is inside this block, so a failure
        ' to open the connection, a bad parameter value or a rejected row all end in the handlers
        ' at the bottom. The column list, the VALUES placeholders, the sub's arguments and the
        ' Parameters.Add calls below must stay in step. A placeholder with no added parameter
        ' makes SQL Server reject the statement.
        Try
            'sql statement for insert
            Dim strSQL As String = "INSERT INTO [Welding] ([WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet]," & _
                " [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName]," & _
                " [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature]," & _
                " [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV]," & _
                " [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter])" & _
                " VALUES (@WeldingID, @PileNumber, @PipeNumber, @LocationID, @IsVerticalitySquare, @IsSunny, @IsOvercast, @IsCold, @IsWet, @IsRaining, @IsCleanWithBrush, " & _
                "@IsCleanUseGrinder, @IsSandBlast, @IsPreheat, @IsOther, @PileSurfaceOther, @WeldProcedure, @WelderName, @WeldDescription, @WeldVisuallyInspected, " & _
                "@WeldMeetInspection, @InspectionComment, @StartDate, @WelderSignature, @WelderSignDate, @InspectorSignature, @InspectorSignDate, @CreatedDate, " & _
                "@ModifiedDate, @WeldBatchNo, @WeldVerticalityH, @WeldVerticalityV, @WeldWithInToleranceH, @WeldWithInToleranceV, @SpliceVerticalityH, @SpliceVerticalityV, " & _
                "@SpliceWithInToleranceH, @SpliceWithInToleranceV, @IsWeldInspected, @PipeExtensionID, @PileLength, @PileDiameter)"
            'create instance of connection
            Using sqlConnection As New SqlConnection(g_strConnectionString)
                'open DB connection
                sqlConnection.Open()
                'create instance of command
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    'set command parameters
                    sqlCommand.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                    ' WeldingID above is a plain Guid and is always sent as given, so Guid.Empty
                    ' is written like any other value. Every later argument goes through this same
                    ' Nothing check. For strings only Nothing maps to NULL: an empty string passes
                    ' the check and is stored as an empty string. For example, strPileNumber = ""
                    ' gives '' in PileNumber, while strPileNumber = Nothing gives NULL.
                    If strPileNumber Is Nothing Then
                        ' DBNull.Value is required here because SqlClient treats a parameter whose
                        ' Value is Nothing as not supplied, and the statement would then fail for
                        ' a missing @PileNumber.
                        sqlCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given for NVarChar, so SqlClient sizes the parameter from the
                        ' string itself; any length limit is left to the database column.
                        sqlCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strPipeNumber Is Nothing Then
                        sqlCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    ' For a Nullable(Of Guid), Is Nothing is true exactly when HasValue is False,
                    ' so an unset LocationID is stored as NULL rather than as Guid.Empty.
                    If guidLocationID Is Nothing Then
                        sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' Assigning the Nullable to the Object-typed Value boxes only the inner
                        ' Guid, so the parameter receives a plain Guid and not a Nullable wrapper.
                        sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' The Bit flags keep three states: True is sent as 1, False as 0 and Nothing
                    ' as NULL, so an unanswered flag stays distinct from one explicitly set to
                    ' False.
                    If blnIsVerticalitySquare Is Nothing Then
                        sqlCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                    End If
                    ' Sunny, overcast, cold, wet and raining are separate flags. Nothing here
                    ' stops several of them being True for the same row, or all of them being
                    ' NULL.
                    If blnIsSunny Is Nothing Then
                        sqlCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                    End If
                    If blnIsOvercast Is Nothing Then
                        sqlCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                    End If
                    If blnIsCold Is Nothing Then
                        sqlCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                    End If
                    If blnIsWet Is Nothing Then
                        sqlCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                    End If
                    If blnIsRaining Is Nothing Then
                        sqlCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                    End If
                    ' The preparation flags from here down to IsOther are also independent of each
                    ' other. IsOther is not tied to PileSurfaceOther, so either can be set or NULL
                    ' without the other.
                    If blnIsCleanWithBrush Is Nothing Then
                        sqlCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                    End If
                    If blnIsCleanUseGrinder Is Nothing Then
                        sqlCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                    End If
                    If blnIsSandBlast Is Nothing Then
                        sqlCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                    End If
                    If blnIsPreheat Is Nothing Then
                        sqlCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                    End If
                    If blnIsOther Is Nothing Then
                        sqlCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                    End If
                    If strPileSurfaceOther Is Nothing Then
                        sqlCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                    End If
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
                    ' WeldVisuallyInspected, WeldMeetInspection and, further down, IsWeldInspected
                    ' are each stored exactly as passed, with no check between them; whatever
                    ' combination the caller sends is written.
                    If blnWeldVisuallyInspected Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                    End If
                    If blnWeldMeetInspection Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                    End If
                    If strInspectionComment Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    End If
                    ' Date arguments use SqlDbType.DateTime, so values are sent as the SQL
                    ' datetime type and the time part is rounded to steps of about three
                    ' milliseconds. A value outside that type's range, such as DateTime.MinValue,
                    ' makes ExecuteNonQuery fail and is reported through the ApplicationException
                    ' below.
                    If dtStartDate Is Nothing Then
                        sqlCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    End If
                    ' Signatures are sent as NVarChar text exactly as received; whatever form the
                    ' caller puts them in is stored without conversion.
                    If strWelderSignature Is Nothing Then
                        sqlCommand.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                    End If
                    If dtWelderSignDate Is Nothing Then
                        sqlCommand.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                    End If
                    If strInspectorSignature Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                    End If
                    If dtInspectorSignDate Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                    End If
                    ' CreatedDate and ModifiedDate come from the caller and are not set here.
                    ' Because both columns are named in the INSERT, passing Nothing writes an
                    ' explicit NULL, and any default defined on those columns is not applied.
                    If dtCreatedDate Is Nothing Then
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate Is Nothing Then
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    If strWeldBatchNo Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                    End If
                    ' Verticality readings are text, not numbers, so a value such as "0.5" is
                    ' stored as those characters, with no parsing or range check. The matching
                    ' WithInTolerance flags are separate arguments and are not derived from these
                    ' readings.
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
                    If blnWeldWithInToleranceH Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                    End If
                    If blnWeldWithInToleranceV Is Nothing Then
                        sqlCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                    End If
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
                    If blnSpliceWithInToleranceH Is Nothing Then
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                    End If
                    If blnSpliceWithInToleranceV Is Nothing Then
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                    End If
                    If blnIsWeldInspected Is Nothing Then
                        sqlCommand.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                    End If
                    ' PipeExtensionID follows the same rule as LocationID: an empty Nullable gives
                    ' NULL, and a set value is sent as a uniqueidentifier.
                    If guidPipeExtensionID Is Nothing Then
                        sqlCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    End If
                    ' Pile length and diameter are stored as text, so any units or formatting in
                    ' the string are kept as given.
                    If strPileLength Is Nothing Then
                        sqlCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                    End If
                    ' After PileDiameter, every placeholder in the VALUES list has a parameter.
                    ' ExecuteNonQuery then sends the single INSERT, and the Using blocks close and
                    ' dispose the connection whether or not it succeeds.
                    If strPileDiameter Is Nothing Then
                        sqlCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If
                    'execute query
                    sqlCommand.ExecuteNonQuery()
                End Using
                'close DB connection
                sqlConnection.Close()
            End Using
        Catch ex As ThreadAbortException
            ' A thread abort is rethrown unchanged so the general handler below does not wrap it;
            ' the bare Throw also keeps its original stack trace.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the sub's name and the table name so callers can
            ' tell where it came from. The original exception, such as a SqlException for a
            ' rejected row or an out-of-range date, is kept as InnerException. The Using blocks
            ' have already disposed the command and connection by the time this handler runs.
            Throw (New ApplicationException("clsDBWelding.Insert: Error inserting record to table ""Welding"": " & ex.Message, ex))
        End Try
    End Sub
#End Region

End Class
