' Writes one new Welding row through a caller-supplied SqlConnection and returns the key it
' generated for that row. The single Insert method builds a parameterised INSERT that names all 42
' columns and creates the WeldingID itself. It then binds each argument in turn, mapping a Nothing
' string or an empty Nullable to DBNull so that column is stored as SQL NULL. The command runs
' once through ExecuteNonQuery, and this code neither opens nor closes the connection, so the
' caller must open it first and keeps ownership of it afterwards. Any failure other than a thread
' abort reaches the caller as an ApplicationException that wraps the original error.
Partial Friend NotInheritable Class clsDBWelding

#Region " Insert "

	''' <summary>
	''' Insert a row into the Welding table.
	''' </summary>
	''' <param name="scConnection">SqlConnection to be used for the insert.</param>
	''' <returns>Primary Key of the Welding row created.</returns>
	Public Shared Overloads Function Insert( _
				ByVal scConnection As SqlClient.SqlConnection, _
				ByVal strPileNumber As String, _
				ByVal strPipeNumber As String, _
				ByVal guidLocationID As Nullable(Of System.Guid), _
				ByVal blnIsVerticalitySquare As Nullable(Of Boolean), _
				ByVal blnIsSunny As Nullable(Of Boolean), _
				ByVal blnIsOvercast As Nullable(Of Boolean), _
				ByVal blnIsCold As Nullable(Of Boolean), _
				ByVal blnIsWet As Nullable(Of Boolean), _
				ByVal blnIsRaining As Nullable(Of Boolean), _
				ByVal blnIsCleanWithBrush As Nullable(Of Boolean), _
				ByVal blnIsCleanUseGrinder As Nullable(Of Boolean), _
				ByVal blnIsSandBlast As Nullable(Of Boolean), _
				ByVal blnIsPreheat As Nullable(Of Boolean), _
				ByVal blnIsOther As Nullable(Of Boolean), _
				ByVal strPileSurfaceOther As String, _
				ByVal strWeldProcedure As String, _
				ByVal strWelderName As String, _
				ByVal strWeldDescription As String, _
				ByVal blnWeldVisuallyInspected As Nullable(Of Boolean), _
				ByVal blnWeldMeetInspection As Nullable(Of Boolean), _
				ByVal strInspectionComment As String, _
				ByVal dtStartDate As Nullable(Of Date), _
				ByVal strWelderSignature As String, _
				ByVal dtWelderSignDate As Nullable(Of Date), _
				ByVal strInspectorSignature As String, _
				ByVal dtInspectorSignDate As Nullable(Of Date), _
				ByVal dtCreatedDate As Nullable(Of Date), _
				ByVal dtModifiedDate As Nullable(Of Date), _
				ByVal strWeldBatchNo As String, _
				ByVal strWeldVerticalityH As String, _
				ByVal strWeldVerticalityV As String, _
				ByVal blnWeldWithInToleranceH As Nullable(Of Boolean), _
				ByVal blnWeldWithInToleranceV As Nullable(Of Boolean), _
				ByVal strSpliceVerticalityH As String, _
				ByVal strSpliceVerticalityV As String, _
				ByVal blnSpliceWithInToleranceH As Nullable(Of Boolean), _
				ByVal blnSpliceWithInToleranceV As Nullable(Of Boolean), _
				ByVal blnIsWeldInspected As Nullable(Of Boolean), _
				ByVal guidPipeExtensionID As Nullable(Of System.Guid), _
				ByVal strPileLength As String, _
				ByVal strPileDiameter As String _
			) As Guid
		' Declared outside the Try so the Return after End Try can see it. That Return is reached
		' only when nothing was thrown, so the value returned is always the key that was just
		' inserted.
		Dim guidWeldingID As Guid
		Try
			' The column list and the VALUES list pair up by position, and each @name is bound by
			' name further down. A new column needs an entry in both lists and a matching .Add, or
			' SQL Server rejects the statement because a variable is undeclared. Values travel as
			' parameters and are never spliced into this text, so a quote inside a name or comment
			' needs no escaping.
			Dim strSQL As String = "INSERT INTO [Welding] ([WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter]) VALUES (@WeldingID, @PileNumber, @PipeNumber, @LocationID, @IsVerticalitySquare, @IsSunny, @IsOvercast, @IsCold, @IsWet, @IsRaining, @IsCleanWithBrush, @IsCleanUseGrinder, @IsSandBlast, @IsPreheat, @IsOther, @PileSurfaceOther, @WeldProcedure, @WelderName, @WeldDescription, @WeldVisuallyInspected, @WeldMeetInspection, @InspectionComment, @StartDate, @WelderSignature, @WelderSignDate, @InspectorSignature, @InspectorSignDate, @CreatedDate, @ModifiedDate, @WeldBatchNo, @WeldVerticalityH, @WeldVerticalityV, @WeldWithInToleranceH, @WeldWithInToleranceV, @SpliceVerticalityH, @SpliceVerticalityV, @SpliceWithInToleranceH, @SpliceWithInToleranceV, @IsWeldInspected, @PipeExtensionID, @PileLength, @PileDiameter)"
			' The key is made on the client before the insert, so it can be returned without
			' reading it back from the server. Each call makes a fresh Guid, so calling twice with
			' the same arguments creates two rows rather than a key clash.
			guidWeldingID = Guid.NewGuid()
			' Using disposes only the command, and the connection stays with the caller.
			' ExecuteNonQuery needs the connection already open, and a closed one raises
			' InvalidOperationException, which the general Catch below wraps.
			Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
				With scCommand.Parameters
					' This parameter has no NULL branch because a Guid that was just generated is
					' always present.
					.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
					' String arguments are tested only with Is Nothing, so an empty string "" is
					' stored as an empty string, not NULL. No size is given for NVarChar, so
					' SqlClient takes the size from the length of each value.
					If strPileNumber Is Nothing Then
						.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@PileNumber", SqlDbType.NVarChar).Value = CType(strPileNumber, String)
					End If
					If strPipeNumber Is Nothing Then
						.Add("@PipeNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@PipeNumber", SqlDbType.NVarChar).Value = CType(strPipeNumber, String)
					End If
					' A Nullable(Of Guid) with HasValue False becomes DBNull, and otherwise CType
					' unwraps it. For example, passing Nothing for the location writes NULL into
					' LocationID.
					If guidLocationID.HasValue = False Then
						.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
					Else
						.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = CType(guidLocationID, System.Guid)
					End If
					' Each Bit column is three-valued: True is stored as 1, False as 0, and a
					' Nullable with no value as NULL. A flag the caller never set therefore stays
					' distinguishable from one explicitly set to False.
					If blnIsVerticalitySquare.HasValue = False Then
						.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = CType(blnIsVerticalitySquare, Boolean)
					End If
					If blnIsSunny.HasValue = False Then
						.Add("@IsSunny", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsSunny", SqlDbType.Bit).Value = CType(blnIsSunny, Boolean)
					End If
					If blnIsOvercast.HasValue = False Then
						.Add("@IsOvercast", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsOvercast", SqlDbType.Bit).Value = CType(blnIsOvercast, Boolean)
					End If
					If blnIsCold.HasValue = False Then
						.Add("@IsCold", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsCold", SqlDbType.Bit).Value = CType(blnIsCold, Boolean)
					End If
					If blnIsWet.HasValue = False Then
						.Add("@IsWet", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsWet", SqlDbType.Bit).Value = CType(blnIsWet, Boolean)
					End If
					If blnIsRaining.HasValue = False Then
						.Add("@IsRaining", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsRaining", SqlDbType.Bit).Value = CType(blnIsRaining, Boolean)
					End If
					If blnIsCleanWithBrush.HasValue = False Then
						.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = CType(blnIsCleanWithBrush, Boolean)
					End If
					If blnIsCleanUseGrinder.HasValue = False Then
						.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = CType(blnIsCleanUseGrinder, Boolean)
					End If
					If blnIsSandBlast.HasValue = False Then
						.Add("@IsSandBlast", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsSandBlast", SqlDbType.Bit).Value = CType(blnIsSandBlast, Boolean)
					End If
					If blnIsPreheat.HasValue = False Then
						.Add("@IsPreheat", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsPreheat", SqlDbType.Bit).Value = CType(blnIsPreheat, Boolean)
					End If
					If blnIsOther.HasValue = False Then
						.Add("@IsOther", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsOther", SqlDbType.Bit).Value = CType(blnIsOther, Boolean)
					End If
					' Stored independently of the IsOther flag above. The text is written even
					' when that flag is False or NULL.
					If strPileSurfaceOther Is Nothing Then
						.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = CType(strPileSurfaceOther, String)
					End If
					If strWeldProcedure Is Nothing Then
						.Add("@WeldProcedure", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WeldProcedure", SqlDbType.NVarChar).Value = CType(strWeldProcedure, String)
					End If
					If strWelderName Is Nothing Then
						.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WelderName", SqlDbType.NVarChar).Value = CType(strWelderName, String)
					End If
					If strWeldDescription Is Nothing Then
						.Add("@WeldDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WeldDescription", SqlDbType.NVarChar).Value = CType(strWeldDescription, String)
					End If
					If blnWeldVisuallyInspected.HasValue = False Then
						.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = CType(blnWeldVisuallyInspected, Boolean)
					End If
					If blnWeldMeetInspection.HasValue = False Then
						.Add("@WeldMeetInspection", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@WeldMeetInspection", SqlDbType.Bit).Value = CType(blnWeldMeetInspection, Boolean)
					End If
					If strInspectionComment Is Nothing Then
						.Add("@InspectionComment", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@InspectionComment", SqlDbType.NVarChar).Value = CType(strInspectionComment, String)
					End If
					' SQL DateTime only holds dates from 1753-01-01 to 9999-12-31. A Date outside
					' that range, such as Date.MinValue (0001-01-01), fails when the command
					' executes and comes back wrapped by the Catch below. Times are rounded to
					' steps of about 1/300 second, so 12:00:00.001 is stored as 12:00:00.000.
					If dtStartDate.HasValue = False Then
						.Add("@StartDate", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						.Add("@StartDate", SqlDbType.DateTime).Value = CType(dtStartDate, Date)
					End If
					If strWelderSignature Is Nothing Then
						.Add("@WelderSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WelderSignature", SqlDbType.NVarChar).Value = CType(strWelderSignature, String)
					End If
					If dtWelderSignDate.HasValue = False Then
						.Add("@WelderSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						.Add("@WelderSignDate", SqlDbType.DateTime).Value = CType(dtWelderSignDate, Date)
					End If
					If strInspectorSignature Is Nothing Then
						.Add("@InspectorSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@InspectorSignature", SqlDbType.NVarChar).Value = CType(strInspectorSignature, String)
					End If
					If dtInspectorSignDate.HasValue = False Then
						.Add("@InspectorSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						.Add("@InspectorSignDate", SqlDbType.DateTime).Value = CType(dtInspectorSignDate, Date)
					End If
					' Both audit dates are taken exactly as the caller passes them. Nothing here
					' stamps the current time, so a missing value is written as NULL.
					If dtCreatedDate.HasValue = False Then
						.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						.Add("@CreatedDate", SqlDbType.DateTime).Value = CType(dtCreatedDate, Date)
					End If
					If dtModifiedDate.HasValue = False Then
						.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						.Add("@ModifiedDate", SqlDbType.DateTime).Value = CType(dtModifiedDate, Date)
					End If
					If strWeldBatchNo Is Nothing Then
						.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = CType(strWeldBatchNo, String)
					End If
					' Verticality readings are bound as text, not numbers. A value such as "1.5"
					' is stored exactly as typed, with no parsing or rounding in this method.
					If strWeldVerticalityH Is Nothing Then
						.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = CType(strWeldVerticalityH, String)
					End If
					If strWeldVerticalityV Is Nothing Then
						.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = CType(strWeldVerticalityV, String)
					End If
					If blnWeldWithInToleranceH.HasValue = False Then
						.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = CType(blnWeldWithInToleranceH, Boolean)
					End If
					If blnWeldWithInToleranceV.HasValue = False Then
						.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = CType(blnWeldWithInToleranceV, Boolean)
					End If
					If strSpliceVerticalityH Is Nothing Then
						.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = CType(strSpliceVerticalityH, String)
					End If
					If strSpliceVerticalityV Is Nothing Then
						.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = CType(strSpliceVerticalityV, String)
					End If
					If blnSpliceWithInToleranceH.HasValue = False Then
						.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = CType(blnSpliceWithInToleranceH, Boolean)
					End If
					If blnSpliceWithInToleranceV.HasValue = False Then
						.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = CType(blnSpliceWithInToleranceV, Boolean)
					End If
					If blnIsWeldInspected.HasValue = False Then
						.Add("@IsWeldInspected", SqlDbType.Bit).Value = System.DBNull.Value
					Else
						.Add("@IsWeldInspected", SqlDbType.Bit).Value = CType(blnIsWeldInspected, Boolean)
					End If
					' Handled the same way as LocationID: no value gives NULL, otherwise the Guid
					' is unwrapped.
					If guidPipeExtensionID.HasValue = False Then
						.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
					Else
						.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = CType(guidPipeExtensionID, System.Guid)
					End If
					If strPileLength Is Nothing Then
						.Add("@PileLength", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@PileLength", SqlDbType.NVarChar).Value = CType(strPileLength, String)
					End If
					If strPileDiameter Is Nothing Then
						.Add("@PileDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						.Add("@PileDiameter", SqlDbType.NVarChar).Value = CType(strPileDiameter, String)
					End If
				End With
				' Runs the single INSERT once all parameters are bound. The command's Transaction
				' property is never set, so if the caller has begun a SqlTransaction on this
				' connection, ExecuteNonQuery throws instead of joining it. That exception is then
				' wrapped like any other.
				scCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As Threading.ThreadAbortException
			' A thread abort is rethrown unwrapped. The runtime raises it again at the end of the
			' Catch anyway, and wrapping it would hide it from code that checks for that type.
			Throw
		Catch ex As System.Exception
			' Every other failure, including SqlException, is turned into an ApplicationException
			' whose message starts with the method and table name. The original is kept as
			' InnerException, so callers that need the SQL error number must look there rather
			' than catch SqlException directly.
			Throw New System.ApplicationException("clsDBWelding.Insert: Error inserting record to table ""Welding"": " & ex.Message, ex)
		End Try
		' The new row's key is returned only after ExecuteNonQuery has finished without throwing.
		Return guidWeldingID
	End Function

#End Region

End Class
