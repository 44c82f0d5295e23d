' Two shared Update overloads write changes to one row of the Welding table, found by its
' WeldingID, over a SqlConnection the caller supplies. The first overload overwrites every listed
' column at once and maps each Nothing string or empty nullable to DBNull, so that column is
' cleared. The second builds its SET list only from the SqlParameter objects passed in, so only
' those columns change. Both run a single parameterized UPDATE through ExecuteNonQuery on the
' caller's connection, which must already be open because neither method opens or closes it. Both
' let ThreadAbortException pass through and wrap any other failure in an ApplicationException that
' keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding

    '===================================================================================================
    '=
    '= SUB: 		Update
    '=
    '= PURPOSE: 	Updates a record in the table "Welding".			
    '=
    '= PARAMETERS:		scConnection		-	SqlConnection - the connection object to use
    '=                 guidWeldingID - The new value
    '=                 strPileNumber - The new value
    '=                 strPipeNumber - The new value
    '=                 guidLocationID - The new value
    '=                 blnIsVerticalitySquare - The new value
    '=                 blnIsSunny - The new value
    '=                 blnIsOvercast - The new value
    '=                 blnIsCold - The new value
    '=                 blnIsWet - The new value
    '=                 blnIsRaining - The new value
    '=                 blnIsCleanWithBrush - The new value
    '=                 blnIsCleanUseGrinder - The new value
    '=                 blnIsSandBlast - The new value
    '=                 blnIsPreheat - The new value
    '=                 blnIsOther - The new value
    '=                 strPileSurfaceOther - The new value
    '=                 strWeldProcedure - The new value
    '=                 strWelderName - The new value
    '=                 strWeldDescription - The new value
    '=                 blnWeldVisuallyInspected - The new value
    '=                 blnWeldMeetInspection - The new value
    '=                 strInspectionComment - The new value
    '=                 dtStartDate - The new value
    '=                 strWelderSignature - The new value
    '=                 dtWelderSignDate - The new value
    '=                 strInspectorSignature - The new value
    '=                 dtInspectorSignDate - The new value
    '=                 dtCreatedDate - The new value
    '=                 dtModifiedDate - The new value
    '=                 strWeldBatchNo - The new value
    '=                 strWeldVerticalityH - The new value
    '=                 strWeldVerticalityV - The new value
    '=                 blnWeldWithInToleranceH - The new value
    '=                 blnWeldWithInToleranceV - The new value
    '=                 strSpliceVerticalityH - The new value
    '=                 strSpliceVerticalityV - The new value
    '=                 blnSpliceWithInToleranceH - The new value
    '=                 blnSpliceWithInToleranceV - The new value
    '=                 blnIsWeldInspected - The new value
    '=                 guidPipeExtensionID - The new value
    '=                 strPileLength - The new value
    '=                 strPileDiameter - The new value
    '=
    '= CALLED BY:		USER DEFINED
    '=
    '===================================================================================================
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidWeldingID As System.Guid, _
                             ByVal strPileNumber As String, _
                             ByVal strPipeNumber As String, _
                             ByVal guidLocationID As System.Guid?, _
                             ByVal blnIsVerticalitySquare As Boolean?, _
                             ByVal blnIsSunny As Boolean?, _
                             ByVal blnIsOvercast As Boolean?, _
                             ByVal blnIsCold As Boolean?, _
                             ByVal blnIsWet As Boolean?, _
                             ByVal blnIsRaining As Boolean?, _
                             ByVal blnIsCleanWithBrush As Boolean?, _
                             ByVal blnIsCleanUseGrinder As Boolean?, _
                             ByVal blnIsSandBlast As Boolean?, _
                             ByVal blnIsPreheat As Boolean?, _
                             ByVal blnIsOther As Boolean?, _
                             ByVal strPileSurfaceOther As String, _
                             ByVal strWeldProcedure As String, _
                             ByVal strWelderName As String, _
                             ByVal strWeldDescription As String, _
                             ByVal blnWeldVisuallyInspected As Boolean?, _
                             ByVal blnWeldMeetInspection As Boolean?, _
                             ByVal strInspectionComment As String, _
                             ByVal dtStartDate As Date?, _
                             ByVal strWelderSignature As String, _
                             ByVal dtWelderSignDate As Date?, _
                             ByVal strInspectorSignature As String, _
                             ByVal dtInspectorSignDate As Date?, _
                             ByVal dtCreatedDate As Date?, _
                             ByVal dtModifiedDate As Date?, _
                             ByVal strWeldBatchNo As String, _
                             ByVal strWeldVerticalityH As String, _
                             ByVal strWeldVerticalityV As String, _
                             ByVal blnWeldWithInToleranceH As Boolean?, _
                             ByVal blnWeldWithInToleranceV As Boolean?, _
                             ByVal strSpliceVerticalityH As String, _
                             ByVal strSpliceVerticalityV As String, _
                             ByVal blnSpliceWithInToleranceH As Boolean?, _
                             ByVal blnSpliceWithInToleranceV As Boolean?, _
                             ByVal blnIsWeldInspected As Boolean?, _
                             ByVal guidPipeExtensionID As System.Guid?, _
                             ByVal strPileLength As String, _
                             ByVal strPileDiameter As String)

        ' Holds the fixed statement text; unlike the other overload, the column list here does not
        ' depend on the input.
        Dim strSQL As String

        ' Everything from building the command to executing it sits in this Try, so a failure
        ' while adding parameters or on the server reaches the same wrapping handler below.
        Try

            ' Every column except the key is assigned on each call, including CreatedDate. A
            ' caller that wants to keep a stored value must pass it back in; passing Nothing
            ' clears it. Each placeholder here needs a matching Parameters.Add below, because SQL
            ' Server rejects a statement that uses an undeclared variable. If no row has the given
            ' WeldingID, the statement affects zero rows and no error is raised.
            strSQL = "UPDATE [Welding] " & _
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

            ' Using disposes only the command; the connection stays with the caller, who can run
            ' further commands on it.
            Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The key is a non-nullable Guid, so it needs no DBNull branch; it only selects
                ' the row and is never written.
                cmdUpdate.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID

                ' String pattern used for every text column: Nothing becomes DBNull.Value and
                ' stores SQL NULL, while an empty string is not Nothing and is stored as an empty
                ' string. No size is given, so the length sent follows the value.
                If strPileNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' Same Nothing-to-DBNull rule as PileNumber, applied to PipeNumber.
                If strPipeNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If

                ' Nullable pattern used for every Guid, Bit and DateTime column: HasValue False
                ' stores NULL; otherwise the boxed inner value is sent, e.g. a Boolean? holding
                ' True is stored as bit 1.
                If Not guidLocationID.HasValue Then
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                ' The weather flags and surface-preparation flags that follow are written
                ' independently; the code does not check that only one of them is set.
                If Not blnIsVerticalitySquare.HasValue Then
                    cmdUpdate.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                End If

                If Not blnIsSunny.HasValue Then
                    cmdUpdate.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                End If

                If Not blnIsOvercast.HasValue Then
                    cmdUpdate.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                End If

                If Not blnIsCold.HasValue Then
                    cmdUpdate.Parameters.Add("@IsCold", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                End If

                If Not blnIsWet.HasValue Then
                    cmdUpdate.Parameters.Add("@IsWet", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                End If

                If Not blnIsRaining.HasValue Then
                    cmdUpdate.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                End If

                If Not blnIsCleanWithBrush.HasValue Then
                    cmdUpdate.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                End If

                If Not blnIsCleanUseGrinder.HasValue Then
                    cmdUpdate.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                End If

                If Not blnIsSandBlast.HasValue Then
                    cmdUpdate.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                End If

                If Not blnIsPreheat.HasValue Then
                    cmdUpdate.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                End If

                ' IsOther and PileSurfaceOther are not tied together here; each is stored exactly
                ' as passed, e.g. IsOther False with a non-Nothing PileSurfaceOther keeps both.
                If Not blnIsOther.HasValue Then
                    cmdUpdate.Parameters.Add("@IsOther", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                End If

                If strPileSurfaceOther Is Nothing Then
                    cmdUpdate.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                End If

                If strWeldProcedure Is Nothing Then
                    cmdUpdate.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If

                If strWelderName Is Nothing Then
                    cmdUpdate.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If

                If strWeldDescription Is Nothing Then
                    cmdUpdate.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                End If

                ' WeldVisuallyInspected, WeldMeetInspection and IsWeldInspected are three separate
                ' columns; nothing here derives one from another.
                If Not blnWeldVisuallyInspected.HasValue Then
                    cmdUpdate.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                End If

                If Not blnWeldMeetInspection.HasValue Then
                    cmdUpdate.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                End If

                If strInspectionComment Is Nothing Then
                    cmdUpdate.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                End If

                ' SqlDbType.DateTime cannot hold dates before 1753, so a value such as
                ' Date.MinValue fails when the command runs and surfaces through the wrapping
                ' Catch below.
                If Not dtStartDate.HasValue Then
                    cmdUpdate.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                End If

                ' Signatures are plain NVarChar text here; nothing is checked or transformed
                ' before storage.
                If strWelderSignature Is Nothing Then
                    cmdUpdate.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                End If

                If Not dtWelderSignDate.HasValue Then
                    cmdUpdate.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                End If

                If strInspectorSignature Is Nothing Then
                    cmdUpdate.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                End If

                If Not dtInspectorSignDate.HasValue Then
                    cmdUpdate.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                End If

                ' CreatedDate is overwritten like any other column, so the caller should pass the
                ' stored creation date back to keep it.
                If Not dtCreatedDate.HasValue Then
                    cmdUpdate.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' ModifiedDate is not stamped by this method; it is stored as the caller gives it,
                ' or NULL when HasValue is False.
                If Not dtModifiedDate.HasValue Then
                    cmdUpdate.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                If strWeldBatchNo Is Nothing Then
                    cmdUpdate.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                End If

                ' The verticality readings are stored as text, not numbers, so no range or format
                ' check happens on this side.
                If strWeldVerticalityH Is Nothing Then
                    cmdUpdate.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerticalityH
                End If

                If strWeldVerticalityV Is Nothing Then
                    cmdUpdate.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerticalityV
                End If

                ' The tolerance flags are stored as given; they are not computed from the
                ' verticality strings above.
                If Not blnWeldWithInToleranceH.HasValue Then
                    cmdUpdate.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                End If

                If Not blnWeldWithInToleranceV.HasValue Then
                    cmdUpdate.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                End If

                If strSpliceVerticalityH Is Nothing Then
                    cmdUpdate.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = strSpliceVerticalityH
                End If

                If strSpliceVerticalityV Is Nothing Then
                    cmdUpdate.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = strSpliceVerticalityV
                End If

                If Not blnSpliceWithInToleranceH.HasValue Then
                    cmdUpdate.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                End If

                If Not blnSpliceWithInToleranceV.HasValue Then
                    cmdUpdate.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                End If

                If Not blnIsWeldInspected.HasValue Then
                    cmdUpdate.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                End If

                ' Second optional Guid reference; it follows the same HasValue rule as LocationID.
                If Not guidPipeExtensionID.HasValue Then
                    cmdUpdate.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                End If

                ' Length and diameter are text columns, so values such as "12.5" go through
                ' unchanged with no numeric parsing.
                If strPileLength Is Nothing Then
                    cmdUpdate.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                End If

                If strPileDiameter Is Nothing Then
                    cmdUpdate.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If

                ' The affected-row count returned by ExecuteNonQuery is discarded, so a missing
                ' WeldingID and a successful update look the same to the caller.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch Exception As Threading.ThreadAbortException
            ' Caught before the general handler so a thread abort is rethrown as itself and is not
            ' wrapped in an ApplicationException.
            Throw

        Catch Exception As Exception
            ' Every other failure, from a closed connection to a server error, becomes one
            ' ApplicationException whose message starts with the method and table name, with the
            ' original kept as InnerException for diagnosis.
            Throw New ApplicationException("clsDBWelding.Update: Error updating record in table """ & _
                                           "Welding""" & ": " & _
                                           Exception.Message, Exception)
        End Try

    End Sub

    '===================================================================================================
    '=
    '= SUB: 		Update
    '=
    '= PURPOSE: 	Updates a record in table "Welding".
    '=
    '= PARAMETERS:		scConnection		-	SqlConnection - the connection object to use
    '=                 guidWeldingID - The new value
    '=                 aspParams     - List of SqlParameter objects.  Example:
    '=
    '=								  Update(Parameter("@FirstItem", SqlDbType.Int, 4).Value = intFirstItem, _
    '=									 	    Parameter("@FirstPersonID", SqlDbType.uniqueidentifier, 16).Value = guidFirstPersonID)
    '=
    '= CALLED BY:		USER DEFINED	
    '=
    '===================================================================================================
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidWeldingID As System.Guid, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Collects one "[Column] = @Column" fragment per supplied parameter, in the order the
        ' parameters were passed.
        Dim lstParams As List(Of String) = New List(Of String)
        ' Unlike the fixed overload, the statement text here depends on which parameters the
        ' caller passes.
        Dim strSQL As String

        Try

            ' With no parameters, the ParamArray is empty and the SET list ends up empty. The
            ' resulting text is not valid SQL, and the server's error reaches the caller wrapped
            ' by the handler below.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The column name is derived from the parameter name, so the name must carry the
                ' '@' prefix. This exception is thrown inside the Try and is caught by the general
                ' Catch, so the caller receives it wrapped inside a second ApplicationException.
                If Not (spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Example: a parameter named "@WelderName" yields "[WelderName] = @WelderName".
                ' The name after the '@' must match a Welding column exactly, or the server
                ' rejects the statement. TrimStart removes every leading '@', so "@@X" would yield
                ' "[X] = @@X".
                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            ' With parameters "@WelderName" and "@IsWet", the text becomes "UPDATE [Welding] SET
            ' [WelderName] = @WelderName, [IsWet] = @IsWet WHERE [WeldingID] = @WeldingID".
            strSQL = "UPDATE [Welding] " & _
                "SET " & String.Join(", ", lstParams.ToArray) & " " & _
                "WHERE [WeldingID] = @WeldingID"

            ' The command is disposed on exit; the caller's connection is left open and owned by
            ' the caller.
            Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The key parameter is added by the method itself, so callers pass only the
                ' columns to change and do not include @WeldingID in aspParams.
                cmdUpdate.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                ' The caller's parameter objects are attached as they are, with no
                ' Nothing-to-DBNull mapping. To store NULL, a parameter's Value must be
                ' DBNull.Value, because SqlClient treats a Value of Nothing as a parameter that
                ' was not supplied. A SqlParameter can belong to only one command's collection at
                ' a time.
                cmdUpdate.Parameters.AddRange(aspParams)

                ' As in the other overload, the affected-row count is ignored, so a WeldingID that
                ' matches no row is not reported.
                cmdUpdate.ExecuteNonQuery()

            End Using


        Catch Exception As Threading.ThreadAbortException
            ' Rethrown unchanged so the general handler below does not wrap a thread abort.
            Throw

        Catch Exception As Exception
            ' Validation errors, SQL syntax errors from bad names and server failures all arrive
            ' here and are wrapped with the same message prefix as the fixed overload, with the
            ' original kept as InnerException.
            Throw New ApplicationException("clsDBWelding.Update: Error updating record in table """ & _
                                           "Welding""" & ": " & _
                                           Exception.Message, Exception)
        End Try

    End Sub


End Class
