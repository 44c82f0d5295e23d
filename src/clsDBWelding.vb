' Adds one row to the Welding table and returns the new row's key. The SQL text is fixed, and
' every caller value is passed as a typed parameter, so no caller text is ever joined into the SQL
' string. The method opens its own connection from g_strConnectionString, runs the insert once and
' closes the connection. A missing input (a Nothing string or a Nullable with no value) is stored
' as SQL NULL. Any failure reaches the caller as an ApplicationException, except
' ThreadAbortException, which is rethrown unchanged.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding

    ' =======================================================
    ' Description   : Insert into table "Welding"
    ' =======================================================
    Public Shared Overloads Function Insert( _
            ByVal strPileNumber As String, _
            ByVal strPipeNumber As String, _
            ByVal guidLocationID As Nullable(Of Guid), _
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
            ByVal guidPipeExtensionID As Nullable(Of Guid), _
            ByVal strPileLength As String, _
            ByVal strPileDiameter As String _
            ) As Guid
        ' The function lists 41 caller parameters plus the generated WeldingID, giving 42 columns
        ' in one statement. The column list and the VALUES list below must name the same 42 items
        ' in the same order, because SQL Server pairs them by position and not by name. Adding a
        ' column means adding it in four places: the signature, the column list, the VALUES list
        ' and one parameter block in the Using body.
        Dim strSQL As String
        ' This holds the key returned to the caller. It is read only after the Try succeeds,
        ' because every failure path leaves the function by throwing.
        Dim guidNew As Guid
        ' The statement is built only from literals, so it is the same on every call. Each @name
        ' in VALUES must match exactly one Parameters.Add call below. A placeholder with no
        ' parameter makes SQL Server reject the whole statement with a "must declare the scalar
        ' variable" error. Parameters bind by name, so the order of the Add calls does not need to
        ' follow this list.
        strSQL = "" _
            & "INSERT INTO [Welding] (" _
            & "[WeldingID], " _
            & "[PileNumber], " _
            & "[PipeNumber], " _
            & "[LocationID], " _
            & "[IsVerticalitySquare], " _
            & "[IsSunny], " _
            & "[IsOvercast], " _
            & "[IsCold], " _
            & "[IsWet], " _
            & "[IsRaining], " _
            & "[IsCleanWithBrush], " _
            & "[IsCleanUseGrinder], " _
            & "[IsSandBlast], " _
            & "[IsPreheat], " _
            & "[IsOther], " _
            & "[PileSurfaceOther], " _
            & "[WeldProcedure], " _
            & "[WelderName], " _
            & "[WeldDescription], " _
            & "[WeldVisuallyInspected], " _
            & "[WeldMeetInspection], " _
            & "[InspectionComment], " _
            & "[StartDate], " _
            & "[WelderSignature], " _
            & "[WelderSignDate], " _
            & "[InspectorSignature], " _
            & "[InspectorSignDate], " _
            & "[CreatedDate], " _
            & "[ModifiedDate], " _
            & "[WeldBatchNo], " _
            & "[WeldVerticalityH], " _
            & "[WeldVerticalityV], " _
            & "[WeldWithInToleranceH], " _
            & "[WeldWithInToleranceV], " _
            & "[SpliceVerticalityH], " _
            & "[SpliceVerticalityV], " _
            & "[SpliceWithInToleranceH], " _
            & "[SpliceWithInToleranceV], " _
            & "[IsWeldInspected], " _
            & "[PipeExtensionID], " _
            & "[PileLength], " _
            & "[PileDiameter]" _
            & ") VALUES (" _
            & "@WeldingID, " _
            & "@PileNumber, " _
            & "@PipeNumber, " _
            & "@LocationID, " _
            & "@IsVerticalitySquare, " _
            & "@IsSunny, " _
            & "@IsOvercast, " _
            & "@IsCold, " _
            & "@IsWet, " _
            & "@IsRaining, " _
            & "@IsCleanWithBrush, " _
            & "@IsCleanUseGrinder, " _
            & "@IsSandBlast, " _
            & "@IsPreheat, " _
            & "@IsOther, " _
            & "@PileSurfaceOther, " _
            & "@WeldProcedure, " _
            & "@WelderName, " _
            & "@WeldDescription, " _
            & "@WeldVisuallyInspected, " _
            & "@WeldMeetInspection, " _
            & "@InspectionComment, " _
            & "@StartDate, " _
            & "@WelderSignature, " _
            & "@WelderSignDate, " _
            & "@InspectorSignature, " _
            & "@InspectorSignDate, " _
            & "@CreatedDate, " _
            & "@ModifiedDate, " _
            & "@WeldBatchNo, " _
            & "@WeldVerticalityH, " _
            & "@WeldVerticalityV, " _
            & "@WeldWithInToleranceH, " _
            & "@WeldWithInToleranceV, " _
            & "@SpliceVerticalityH, " _
            & "@SpliceVerticalityV, " _
            & "@SpliceWithInToleranceH, " _
            & "@SpliceWithInToleranceV, " _
            & "@IsWeldInspected, " _
            & "@PipeExtensionID, " _
            & "@PileLength, " _
            & "@PileDiameter" _
            & ")"
        
        ' Everything that can fail sits inside this Try: connecting, building parameters and
        ' executing. Every failure therefore passes through the two Catch blocks at the end.
        Try
            ' The key is made on the client, so the caller gets it back without a second query to
            ' read the row. Each call makes a fresh value, so calling this twice with the same
            ' arguments inserts two separate rows, each with its own WeldingID.
            guidNew = Guid.NewGuid
            ' The Using block disposes the connection even when an exception leaves the block
            ' early, so a failed insert does not keep a connection open.
            Using cnnAccess As New SqlConnection(g_strConnectionString)
                ' An unreachable server or a bad connection string fails here, before any
                ' parameter is built, and the error surfaces as the wrapped ApplicationException.
                cnnAccess.Open()
                Using cmdAccess As New SqlCommand(strSQL, cnnAccess)
                    ' WeldingID is the only value set with no null check, because it always comes
                    ' from guidNew and is never empty.
                    cmdAccess.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidNew
                    ' Every string follows this pattern: Nothing becomes DBNull.Value. ADO.NET
                    ' treats a parameter whose Value is Nothing as not supplied and sends no
                    ' value, and the statement then fails. DBNull.Value sends a real SQL NULL. An
                    ' empty string "" is not Nothing, so it is stored as an empty string rather
                    ' than NULL.
                    If strPileNumber Is Nothing Then
                        cmdAccess.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given for NVarChar, so the provider sizes the parameter from
                        ' the string's length. The column's own size limit is then enforced only
                        ' by the server, when the statement runs.
                        cmdAccess.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strPipeNumber Is Nothing Then
                        cmdAccess.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    ' Nullable values are tested with HasValue rather than Is Nothing. When a
                    ' value is present, assigning the Nullable to the Object-typed Value boxes the
                    ' underlying Guid, so the provider receives a plain Guid.
                    If Not guidLocationID.HasValue Then
                        cmdAccess.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' Bit parameters keep three states. For example, a value of True stores 1,
                    ' False stores 0, and no value stores NULL. That lets a reader tell "answered
                    ' no" apart from "not answered".
                    If Not blnIsVerticalitySquare.HasValue Then
                        cmdAccess.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                    End If
                    ' The weather flags are stored separately and nothing here checks them against
                    ' each other. For example, IsSunny and IsRaining can both be True in the same
                    ' row.
                    If Not blnIsSunny.HasValue Then
                        cmdAccess.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                    End If
                    If Not blnIsOvercast.HasValue Then
                        cmdAccess.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                    End If
                    If Not blnIsCold.HasValue Then
                        cmdAccess.Parameters.Add("@IsCold", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                    End If
                    If Not blnIsWet.HasValue Then
                        cmdAccess.Parameters.Add("@IsWet", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                    End If
                    If Not blnIsRaining.HasValue Then
                        cmdAccess.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                    End If
                    ' The surface-preparation flags follow the same three-state Bit rule. Any mix
                    ' of them is accepted as given.
                    If Not blnIsCleanWithBrush.HasValue Then
                        cmdAccess.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                    End If
                    If Not blnIsCleanUseGrinder.HasValue Then
                        cmdAccess.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                    End If
                    If Not blnIsSandBlast.HasValue Then
                        cmdAccess.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                    End If
                    If Not blnIsPreheat.HasValue Then
                        cmdAccess.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                    End If
                    ' IsOther is not linked to PileSurfaceOther. A True flag with a Nothing text,
                    ' or text with a False flag, is inserted as given.
                    If Not blnIsOther.HasValue Then
                        cmdAccess.Parameters.Add("@IsOther", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                    End If
                    If strPileSurfaceOther Is Nothing Then
                        cmdAccess.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                    End If
                    ' The weld procedure, welder name and description are free text. They are
                    ' passed through exactly as received, with no trimming or length check.
                    If strWeldProcedure Is Nothing Then
                        cmdAccess.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                    End If
                    If strWelderName Is Nothing Then
                        cmdAccess.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    End If
                    If strWeldDescription Is Nothing Then
                        cmdAccess.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                    End If
                    ' The visual-inspection and meets-inspection flags are independent values from
                    ' the caller. Nothing here checks that a weld marked as meeting inspection was
                    ' also marked as inspected.
                    If Not blnWeldVisuallyInspected.HasValue Then
                        cmdAccess.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                    End If
                    If Not blnWeldMeetInspection.HasValue Then
                        cmdAccess.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                    End If
                    ' The inspection comment is optional. Nothing stores NULL, and an empty string
                    ' stores an empty value.
                    If strInspectionComment Is Nothing Then
                        cmdAccess.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    End If
                    ' SqlDbType.DateTime only accepts years 1753 through 9999. A Date outside that
                    ' range, such as Date.MinValue, fails when the command runs, and the error
                    ' surfaces as the wrapped ApplicationException. No value stores NULL instead.
                    If Not dtStartDate.HasValue Then
                        cmdAccess.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    End If
                    ' The signature values are sent as NVarChar text. Whatever string form the
                    ' caller gives them is stored unchanged.
                    If strWelderSignature Is Nothing Then
                        cmdAccess.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                    End If
                    ' The welder and inspector sign dates are separate from the signatures. A
                    ' signature can be stored without a date, and a date without a signature.
                    If Not dtWelderSignDate.HasValue Then
                        cmdAccess.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                    End If
                    If strInspectorSignature Is Nothing Then
                        cmdAccess.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                    End If
                    If Not dtInspectorSignDate.HasValue Then
                        cmdAccess.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                    End If
                    ' CreatedDate and ModifiedDate come only from the caller and are not filled in
                    ' by this method. Because both columns are named in the INSERT, a missing
                    ' value stores NULL rather than any default the column may define.
                    If Not dtCreatedDate.HasValue Then
                        cmdAccess.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        cmdAccess.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' The batch number is treated as text, so leading zeros or letters in it are
                    ' kept exactly as given.
                    If strWeldBatchNo Is Nothing Then
                        cmdAccess.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                    End If
                    ' Verticality readings are stored as text and never parsed. For example, "0.5"
                    ' is stored as the characters 0.5, and a non-numeric string is accepted just
                    ' the same.
                    If strWeldVerticalityH Is Nothing Then
                        cmdAccess.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerticalityH
                    End If
                    If strWeldVerticalityV Is Nothing Then
                        cmdAccess.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerticalityV
                    End If
                    ' The tolerance flags are taken from the caller as given. They are not worked
                    ' out from the verticality strings, so the flag and the reading can disagree.
                    If Not blnWeldWithInToleranceH.HasValue Then
                        cmdAccess.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                    End If
                    If Not blnWeldWithInToleranceV.HasValue Then
                        cmdAccess.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                    End If
                    ' The splice verticality values follow the same text rule as the weld
                    ' verticality values, and their tolerance flags are likewise supplied by the
                    ' caller.
                    If strSpliceVerticalityH Is Nothing Then
                        cmdAccess.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = strSpliceVerticalityH
                    End If
                    If strSpliceVerticalityV Is Nothing Then
                        cmdAccess.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = strSpliceVerticalityV
                    End If
                    If Not blnSpliceWithInToleranceH.HasValue Then
                        cmdAccess.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                    End If
                    If Not blnSpliceWithInToleranceV.HasValue Then
                        cmdAccess.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                    End If
                    ' IsWeldInspected is stored separately from WeldVisuallyInspected. This method
                    ' does not tie the two together.
                    If Not blnIsWeldInspected.HasValue Then
                        cmdAccess.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                    End If
                    ' PipeExtensionID is optional, like LocationID. No value stores NULL, and a
                    ' value is sent as a uniqueidentifier.
                    If Not guidPipeExtensionID.HasValue Then
                        cmdAccess.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    End If
                    ' Pile length and diameter are stored as text with no unit or number check.
                    ' The caller decides their format.
                    If strPileLength Is Nothing Then
                        cmdAccess.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                    End If
                    If strPileDiameter Is Nothing Then
                        cmdAccess.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdAccess.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If
                    ' The row count returned by ExecuteNonQuery is ignored. If the server rejects
                    ' the row, for example because of a constraint or a type mismatch, a
                    ' SqlException is raised here and wrapped by the general Catch.
                    cmdAccess.ExecuteNonQuery()
                End Using
                ' Close is called explicitly once the command succeeds. On the error path,
                ' disposal at End Using closes the connection instead.
                cnnAccess.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so it keeps its own type and is not
            ' wrapped as an ApplicationException by the next Catch.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped in an ApplicationException. Its message names this
            ' method and the table, followed by the original message, and the original exception
            ' stays available as InnerException. Callers see ApplicationException rather than
            ' SqlException.
            Throw New ApplicationException("clsDBWelding.Insert: Error inserting record to table ""Welding"": " & ex.Message, ex)
        End Try
        ' This is reached only when the insert succeeded. The returned Guid is the WeldingID of
        ' the new row, which the caller can use as its key.
        Return guidNew
    End Function

End Class
