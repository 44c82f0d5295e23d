' Writes and reads rows of the Welding table through ADO.NET commands. The two Update overloads
' run inside a connection and transaction that the caller supplies and never opens, commits or
' closes; one sets every column, and the other sets only the columns named by the SqlParameters
' passed in. The two GetDataRow overloads open their own connection from g_strConnectionString,
' fill a clsDtWelding table and hand back its first row as clsDrWelding, or Nothing when no row
' comes back. Every method wraps failures in an ApplicationException that names the method, except
' ThreadAbortException, which passes through unchanged.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding
    ''' <summary>
    ''' Updates a record in the "Welding" table.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldingID As Guid, ByVal strPileNumber As String, ByVal strPipeNumber As String, ByVal guidLocationID As Guid?, ByVal blnIsVerticalitySquare As Boolean?, ByVal blnIsSunny As Boolean?, ByVal blnIsOvercast As Boolean?, ByVal blnIsCold As Boolean?, ByVal blnIsWet As Boolean?, ByVal blnIsRaining As Boolean?, ByVal blnIsCleanWithBrush As Boolean?, ByVal blnIsCleanUseGrinder As Boolean?, ByVal blnIsSandBlast As Boolean?, ByVal blnIsPreheat As Boolean?, ByVal blnIsOther As Boolean?, ByVal strPileSurfaceOther As String, ByVal strWeldProcedure As String, ByVal strWelderName As String, ByVal strWeldDescription As String, ByVal blnWeldVisuallyInspected As Boolean?, ByVal blnWeldMeetInspection As Boolean?, ByVal strInspectionComment As String, ByVal dtStartDate As Date?, ByVal strWelderSignature As String, ByVal dtWelderSignDate As Date?, ByVal strInspectorSignature As String, ByVal dtInspectorSignDate As Date?, ByVal dtCreatedDate As Date?, ByVal dtModifiedDate As Date?, ByVal strWeldBatchNo As String, ByVal strWeldVerticalityH As String, ByVal strWeldVerticalityV As String, ByVal blnWeldWithInToleranceH As Boolean?, ByVal blnWeldWithInToleranceV As Boolean?, ByVal strSpliceVerticalityH As String, ByVal strSpliceVerticalityV As String, ByVal blnSpliceWithInToleranceH As Boolean?, ByVal blnSpliceWithInToleranceV As Boolean?, ByVal blnIsWeldInspected As Boolean?, ByVal guidPipeExtensionID As Guid?, ByVal strPileLength As String, ByVal strPileDiameter As String)
        ' Every column except WeldingID is overwritten, CreatedDate included, so callers must pass
        ' the current value of any field they mean to keep; Nothing or an empty nullable clears
        ' that column to NULL.
        Try
            ' The placeholder names here must match, one for one, the names added to
            ' scCommand.Parameters below; a missing or misspelled one makes the server reject the
            ' statement.
            Const strSql As String = "UPDATE [Welding] SET [PileNumber] = @PileNumber, [PipeNumber] = @PipeNumber, [LocationID] = @LocationID, [IsVerticalitySquare] = @IsVerticalitySquare, [IsSunny] = @IsSunny, [IsOvercast] = @IsOvercast, [IsCold] = @IsCold, [IsWet] = @IsWet, [IsRaining] = @IsRaining, [IsCleanWithBrush] = @IsCleanWithBrush, [IsCleanUseGrinder] = @IsCleanUseGrinder, [IsSandBlast] = @IsSandBlast, [IsPreheat] = @IsPreheat, [IsOther] = @IsOther, [PileSurfaceOther] = @PileSurfaceOther, [WeldProcedure] = @WeldProcedure, [WelderName] = @WelderName, [WeldDescription] = @WeldDescription, [WeldVisuallyInspected] = @WeldVisuallyInspected, [WeldMeetInspection] = @WeldMeetInspection, [InspectionComment] = @InspectionComment, [StartDate] = @StartDate, [WelderSignature] = @WelderSignature, [WelderSignDate] = @WelderSignDate, [InspectorSignature] = @InspectorSignature, [InspectorSignDate] = @InspectorSignDate, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [WeldBatchNo] = @WeldBatchNo, [WeldVerticalityH] = @WeldVerticalityH, [WeldVerticalityV] = @WeldVerticalityV, [WeldWithInToleranceH] = @WeldWithInToleranceH, [WeldWithInToleranceV] = @WeldWithInToleranceV, [SpliceVerticalityH] = @SpliceVerticalityH, [SpliceVerticalityV] = @SpliceVerticalityV, [SpliceWithInToleranceH] = @SpliceWithInToleranceH, [SpliceWithInToleranceV] = @SpliceWithInToleranceV, [IsWeldInspected] = @IsWeldInspected, [PipeExtensionID] = @PipeExtensionID, [PileLength] = @PileLength, [PileDiameter] = @PileDiameter WHERE [WeldingID] = @WeldingID"

            ' The command is bound to the caller's transaction because ADO.NET requires a command
            ' on a connection with a pending local transaction to carry that transaction. The
            ' update therefore commits or rolls back with the caller's other work.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' The key is a plain Guid, not nullable, so the WHERE clause always has a value; a
                ' Guid that matches no row updates nothing.
                scCommand.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                ' Reference-type strings are tested with Is Nothing and sent as DBNull.Value,
                ' because a Nothing parameter value is not sent as SQL NULL. NVarChar is added
                ' without a size, so ADO.NET takes the size from the string's length.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                ' Nullable values are tested with HasValue; when one is set, the boxed Nullable
                ' becomes the plain Guid or Boolean, so the parameter receives the underlying
                ' value.
                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' Each Boolean? maps to a Bit column as three states: True gives 1, False gives 0
                ' and no value gives NULL. For example, blnIsSunny = False stores 0, while an
                ' empty blnIsSunny stores NULL.
                If Not blnIsVerticalitySquare.HasValue Then
                    scCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                End If
                If Not blnIsSunny.HasValue Then
                    scCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                End If
                If Not blnIsOvercast.HasValue Then
                    scCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                End If
                If Not blnIsCold.HasValue Then
                    scCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                End If
                If Not blnIsWet.HasValue Then
                    scCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                End If
                If Not blnIsRaining.HasValue Then
                    scCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                End If
                If Not blnIsCleanWithBrush.HasValue Then
                    scCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                End If
                If Not blnIsCleanUseGrinder.HasValue Then
                    scCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                End If
                If Not blnIsSandBlast.HasValue Then
                    scCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                End If
                If Not blnIsPreheat.HasValue Then
                    scCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                End If
                If Not blnIsOther.HasValue Then
                    scCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                End If
                If strPileSurfaceOther Is Nothing Then
                    scCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                End If
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                If strWelderName Is Nothing Then
                    scCommand.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If
                If strWeldDescription Is Nothing Then
                    scCommand.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                End If
                If Not blnWeldVisuallyInspected.HasValue Then
                    scCommand.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                End If
                If Not blnWeldMeetInspection.HasValue Then
                    scCommand.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                End If
                If strInspectionComment Is Nothing Then
                    scCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                End If
                ' Date? values go out as SqlDbType.DateTime, so the value must fall within the
                ' DateTime column type's range; a Date outside it fails at execution and is
                ' wrapped by the catch below.
                If Not dtStartDate.HasValue Then
                    scCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                End If
                If strWelderSignature Is Nothing Then
                    scCommand.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                End If
                If Not dtWelderSignDate.HasValue Then
                    scCommand.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                End If
                If strInspectorSignature Is Nothing Then
                    scCommand.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                End If
                If Not dtInspectorSignDate.HasValue Then
                    scCommand.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                End If
                ' CreatedDate is rewritten on every call like any other column, so passing an
                ' empty value here erases the stored creation date.
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If strWeldBatchNo Is Nothing Then
                    scCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                End If
                If strWeldVerticalityH Is Nothing Then
                    scCommand.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerticalityH
                End If
                If strWeldVerticalityV Is Nothing Then
                    scCommand.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerticalityV
                End If
                If Not blnWeldWithInToleranceH.HasValue Then
                    scCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                End If
                If Not blnWeldWithInToleranceV.HasValue Then
                    scCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                End If
                If strSpliceVerticalityH Is Nothing Then
                    scCommand.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = strSpliceVerticalityH
                End If
                If strSpliceVerticalityV Is Nothing Then
                    scCommand.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = strSpliceVerticalityV
                End If
                If Not blnSpliceWithInToleranceH.HasValue Then
                    scCommand.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                End If
                If Not blnSpliceWithInToleranceV.HasValue Then
                    scCommand.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                End If
                If Not blnIsWeldInspected.HasValue Then
                    scCommand.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                End If
                ' PipeExtensionID follows the same rule as LocationID: no value stores NULL,
                ' otherwise the Guid itself is stored.
                If Not guidPipeExtensionID.HasValue Then
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                End If
                If strPileLength Is Nothing Then
                    scCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                End If
                If strPileDiameter Is Nothing Then
                    scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If
                ' The affected-row count is not read, so a WeldingID that matches no row completes
                ' without any error.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' The abort is rethrown as it is, so the runtime's abort handling sees the original
            ' exception type rather than a wrapped one.
            Throw
        Catch ex As Exception
            ' Every other failure, from parameter setup, connection state or the server, becomes
            ' an ApplicationException that keeps the original as InnerException and repeats its
            ' message after the method name.
            Throw New System.ApplicationException("clsDBWelding.Update: Error updating record in table ""Welding"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "Welding" table.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldingID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Each entry becomes one "[Column] = @Column" assignment in the SET clause.
        Dim lstSqlParts As List(Of String) = New List(Of String)
        Try
            ' Callers must pass at least one parameter. With none, the SET list is empty, the
            ' statement is invalid and ExecuteNonQuery throws, which the catch below wraps.
            For Each spParam As SqlParameter In aspParams
                ' The column name comes from the parameter name, so a name without "@" cannot be
                ' turned into a placeholder. It is rejected here before any SQL is built, and the
                ' throw lands in the wrapping catch below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, a parameter named "@WelderName" becomes "[WelderName] =
                ' @WelderName"; the text after "@" must be an existing Welding column name, or the
                ' server rejects the statement.
                lstSqlParts.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With "@WelderName" and "@IsSunny" passed, the result is "UPDATE [Welding] SET
            ' [WelderName] = @WelderName, [IsSunny] = @IsSunny WHERE [WeldingID] = @WeldingID".
            Dim strSql As String = "UPDATE [Welding] SET " & String.Join(", ", lstSqlParts.ToArray()) & " WHERE [WeldingID] = @WeldingID"

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' The key parameter is added first and by this method, so the WHERE placeholder is
                ' always bound to guidWeldingID.
                scCommand.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                ' The caller's SqlParameter objects are attached to this command. A SqlParameter
                ' can sit in only one parameter collection at a time, so the same objects cannot
                ' be added to another command while this one still holds them.
                scCommand.Parameters.AddRange(aspParams)
                ' As in the full overload, the caller's transaction decides whether this change is
                ' kept, and the row count is ignored.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is let through unwrapped, matching the other methods in this
            ' class.
            Throw
        Catch ex As Exception
            ' The error text is the same as the full overload's, so the message alone does not
            ' tell which overload failed; the InnerException carries the cause.
            Throw New System.ApplicationException("clsDBWelding.Update: Error updating record in table ""Welding"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves a DataRow from the "Welding" table.
    ''' </summary>
    ''' <returns>A "Welding" table DataRow.</returns>
    Public Shared Function GetDataRow() As clsDrWelding
        ' The function-name variable is the return value; it stays Nothing unless a row is found.
        GetDataRow = Nothing
        Try
            ' No WHERE clause, so this query reads the whole table and only its first returned row
            ' is kept.
            Const strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"

            ' This method makes its own connection from g_strConnectionString rather than taking
            ' one from the caller, so it runs outside any transaction the caller may have open.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        ' clsDtWelding is the typed table the adapter fills; its rows are expected
                        ' to be clsDrWelding instances for the cast below.
                        Using dtWelding As New clsDtWelding
                            ' Fill matches the result columns to the table's columns by name, so
                            ' the SELECT list and clsDtWelding must agree on column names.
                            daAdapter.Fill(dtWelding)
                            ' Only Rows(0) is returned, and any further rows are dropped. If a row
                            ' is not a clsDrWelding, DirectCast throws InvalidCastException, which
                            ' the catch wraps.
                            If dtWelding.Rows.Count > 0 Then GetDataRow = DirectCast(dtWelding.Rows(0), clsDrWelding)
                        End Using
                    End Using
                End Using
                ' Close ends the connection ahead of the Using block; the Dispose at End Using
                ' would also close it if this line were not reached, for example after an
                ' exception.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Connection, query, fill and cast failures all come out as this ApplicationException,
            ' with the original kept as InnerException.
            Throw New System.ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a DataRow from the "Welding" table.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters</param>
    ''' <returns>A "Welding" table DataRow.</returns>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrWelding
        ' Nothing is returned when the filter matches no row.
        GetDataRow = Nothing
        Try
            Dim lstSqlParts As List(Of String) = New List(Of String)
            ' The column list is the same as in the parameterless overload; a WHERE clause is
            ' appended only when parameters are given.
            Dim strSql As String = "SELECT [WeldingID], [PileNumber], [PipeNumber], [LocationID], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription], [WeldVisuallyInspected], [WeldMeetInspection], [InspectionComment], [StartDate], [WelderSignature], [WelderSignDate], [InspectorSignature], [InspectorSignDate], [CreatedDate], [ModifiedDate], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [IsWeldInspected], [PipeExtensionID], [PileLength], [PileDiameter] FROM [Welding]"
            ' Each parameter adds one equality test, and all tests are joined with AND, so a row
            ' must match every value given.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, "@PileNumber" becomes "[PileNumber] = @PileNumber". Equality is
                ' used, so a parameter whose value is DBNull matches no row, because "= NULL" is
                ' never true in SQL.
                lstSqlParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With "@PileNumber" and "@PipeNumber" passed, this appends " WHERE [PileNumber] =
            ' @PileNumber AND [PipeNumber] = @PipeNumber"; with no parameters, the query reads the
            ' whole table, just like the parameterless overload.
            If lstSqlParts.Count > 0 Then strSql = strSql & " WHERE " & Join(lstSqlParts.ToArray, " AND ")

            ' This overload also opens its own connection and is not enlisted in any caller
            ' transaction.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The parameters are attached only after strSql is complete; their names must
                    ' match the placeholders built from those same names above.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        Using dtWelding As New clsDtWelding
                            daAdapter.Fill(dtWelding)
                            ' When several rows match the filter, only the first row the server
                            ' returns is handed back.
                            If dtWelding.Rows.Count > 0 Then GetDataRow = DirectCast(dtWelding.Rows(0), clsDrWelding)
                        End Using
                    End Using
                End Using
                ' The connection is closed explicitly; End Using disposes it either way.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message is the same as the parameterless overload's, with the original exception
            ' kept as InnerException.
            Throw New System.ApplicationException("clsDBWelding.GetDataRow: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try
    End Function

End Class
