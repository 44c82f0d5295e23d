' Writes one new row into the Welding table over a SQL Server connection supplied by the caller.
' Every column value is sent as a typed command parameter rather than spliced into the SQL text.
' The Insert method builds a fixed INSERT statement, then binds each of its 42 arguments to a
' matching named placeholder, turning Nothing strings and empty Nullable values into database
' NULL. The caller owns the connection: it must already be open, and this code neither opens,
' closes nor disposes it. Any failure other than a thread abort reaches the caller as an
' ApplicationException that carries the original error as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding
    ''' <summary>
    ''' Inserts a record into the Welding table.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidWeldingID As System.Guid, _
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
        ' The column list and the VALUES list must stay the same length and in the same order,
        ' because SQL Server pairs them by position. Adding a column means four changes: add it to
        ' both lists here, add an argument to the signature, and add a matching Parameters.Add
        ' below. Since the text is a Const, no caller data ever enters it; values arrive only
        ' through the @-named parameters. Every column is named explicitly, so a default defined
        ' on the table never applies to these columns, even when NULL is sent.
        Const strSQL As String = "INSERT INTO [Welding] " & _
                                 "([WeldingID], " & _
                                 "[PileNumber], " & _
                                 "[PipeNumber], " & _
                                 "[LocationID], " & _
                                 "[IsVerticalitySquare], " & _
                                 "[IsSunny], " & _
                                 "[IsOvercast], " & _
                                 "[IsCold], " & _
                                 "[IsWet], " & _
                                 "[IsRaining], " & _
                                 "[IsCleanWithBrush], " & _
                                 "[IsCleanUseGrinder], " & _
                                 "[IsSandBlast], " & _
                                 "[IsPreheat], " & _
                                 "[IsOther], " & _
                                 "[PileSurfaceOther], " & _
                                 "[WeldProcedure], " & _
                                 "[WelderName], " & _
                                 "[WeldDescription], " & _
                                 "[WeldVisuallyInspected], " & _
                                 "[WeldMeetInspection], " & _
                                 "[InspectionComment], " & _
                                 "[StartDate], " & _
                                 "[WelderSignature], " & _
                                 "[WelderSignDate], " & _
                                 "[InspectorSignature], " & _
                                 "[InspectorSignDate], " & _
                                 "[CreatedDate], " & _
                                 "[ModifiedDate], " & _
                                 "[WeldBatchNo], " & _
                                 "[WeldVerticalityH], " & _
                                 "[WeldVerticalityV], " & _
                                 "[WeldWithInToleranceH], " & _
                                 "[WeldWithInToleranceV], " & _
                                 "[SpliceVerticalityH], " & _
                                 "[SpliceVerticalityV], " & _
                                 "[SpliceWithInToleranceH], " & _
                                 "[SpliceWithInToleranceV], " & _
                                 "[IsWeldInspected], " & _
                                 "[PipeExtensionID], " & _
                                 "[PileLength], " & _
                                 "[PileDiameter]) " & _
                                 "VALUES " & _
                                 "(@WeldingID, " & _
                                 "@PileNumber, " & _
                                 "@PipeNumber, " & _
                                 "@LocationID, " & _
                                 "@IsVerticalitySquare, " & _
                                 "@IsSunny, " & _
                                 "@IsOvercast, " & _
                                 "@IsCold, " & _
                                 "@IsWet, " & _
                                 "@IsRaining, " & _
                                 "@IsCleanWithBrush, " & _
                                 "@IsCleanUseGrinder, " & _
                                 "@IsSandBlast, " & _
                                 "@IsPreheat, " & _
                                 "@IsOther, " & _
                                 "@PileSurfaceOther, " & _
                                 "@WeldProcedure, " & _
                                 "@WelderName, " & _
                                 "@WeldDescription, " & _
                                 "@WeldVisuallyInspected, " & _
                                 "@WeldMeetInspection, " & _
                                 "@InspectionComment, " & _
                                 "@StartDate, " & _
                                 "@WelderSignature, " & _
                                 "@WelderSignDate, " & _
                                 "@InspectorSignature, " & _
                                 "@InspectorSignDate, " & _
                                 "@CreatedDate, " & _
                                 "@ModifiedDate, " & _
                                 "@WeldBatchNo, " & _
                                 "@WeldVerticalityH, " & _
                                 "@WeldVerticalityV, " & _
                                 "@WeldWithInToleranceH, " & _
                                 "@WeldWithInToleranceV, " & _
                                 "@SpliceVerticalityH, " & _
                                 "@SpliceVerticalityV, " & _
                                 "@SpliceWithInToleranceH, " & _
                                 "@SpliceWithInToleranceV, " & _
                                 "@IsWeldInspected, " & _
                                 "@PipeExtensionID, " & _
                                 "@PileLength, " & _
                                 "@PileDiameter)"

        ' The Try covers building the command, binding the values and executing it. A failure at
        ' any of those steps, such as a closed connection or a value the server rejects, is
        ' reported through the two Catch clauses below rather than escaping unwrapped.
        Try
            ' Using disposes the command on every path, including when ExecuteNonQuery throws, but
            ' leaves the connection for the caller to reuse or close. No Transaction is assigned
            ' to the command. If the caller has begun a SqlTransaction on this connection,
            ' SqlClient refuses to execute the command, so the insert can only run as a statement
            ' of its own.
            Using scCmd As New SqlClient.SqlCommand(strSQL, scConnection)
                ' WeldingID is the only argument that is not nullable, so it is always bound
                ' directly and never sent as NULL. The caller supplies the identifier; the SQL
                ' generates none of its own.
                scCmd.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidWeldingID
                ' Each optional string follows this pattern. SqlClient treats a parameter whose
                ' Value is Nothing as not supplied and fails the whole statement, so every Nothing
                ' must be swapped for DBNull.Value to store NULL. Any other string is stored as
                ' given.
                If strPileNumber Is Nothing Then
                    scCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' NVarChar is added without a size, so SqlClient sizes the parameter from the
                    ' length of the string. A string longer than the column allows is rejected by
                    ' the server when the command runs, not shortened here.
                    scCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPipeNumber Is Nothing Then
                    scCmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                ' Nullable arguments are tested with HasValue rather than Is Nothing. An empty
                ' Nullable assigned to the Object-typed Value property boxes to Nothing, which
                ' SqlClient would treat as a missing parameter, so DBNull.Value is substituted
                ' instead.
                If Not guidLocationID.HasValue Then
                    scCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' Assigning a Nullable that has a value boxes the underlying Guid, not the
                    ' Nullable wrapper, so the parameter receives a plain Guid that matches
                    ' SqlDbType.UniqueIdentifier.
                    scCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' All 18 Boolean arguments map to SqlDbType.Bit, giving three stored states per
                ' flag: True as 1, False as 0 and an empty Nullable as NULL. A reader of the row
                ' can therefore tell "not recorded" apart from "no".
                If Not blnIsVerticalitySquare.HasValue Then
                    scCmd.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                End If
                ' The weather flags are bound independently, and nothing here checks them against
                ' one another. For example, IsSunny and IsRaining can both be stored as 1.
                If Not blnIsSunny.HasValue Then
                    scCmd.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                End If
                If Not blnIsOvercast.HasValue Then
                    scCmd.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                End If
                If Not blnIsCold.HasValue Then
                    scCmd.Parameters.Add("@IsCold", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                End If
                If Not blnIsWet.HasValue Then
                    scCmd.Parameters.Add("@IsWet", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                End If
                If Not blnIsRaining.HasValue Then
                    scCmd.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                End If
                ' The surface-preparation flags, IsCleanWithBrush through IsPreheat, are likewise
                ' independent, so any combination of them, including all NULL, is inserted
                ' unchanged.
                If Not blnIsCleanWithBrush.HasValue Then
                    scCmd.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                End If
                If Not blnIsCleanUseGrinder.HasValue Then
                    scCmd.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                End If
                If Not blnIsSandBlast.HasValue Then
                    scCmd.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                End If
                If Not blnIsPreheat.HasValue Then
                    scCmd.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                End If
                ' IsOther and PileSurfaceOther are not tied together here. The text is written
                ' whether IsOther is True, False or empty, and IsOther True with PileSurfaceOther
                ' Nothing still inserts, leaving the text NULL.
                If Not blnIsOther.HasValue Then
                    scCmd.Parameters.Add("@IsOther", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                End If
                If strPileSurfaceOther Is Nothing Then
                    scCmd.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                End If
                If strWeldProcedure Is Nothing Then
                    scCmd.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                ' WelderName is bound separately from WelderSignature further down, so the two can
                ' differ or either can be NULL without affecting the insert.
                If strWelderName Is Nothing Then
                    scCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                End If
                If strWeldDescription Is Nothing Then
                    scCmd.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                End If
                ' WeldVisuallyInspected, WeldMeetInspection and the later IsWeldInspected are
                ' three separate columns. None is derived from another, so the caller must keep
                ' them consistent; for example, WeldMeetInspection True is stored even if
                ' WeldVisuallyInspected is empty.
                If Not blnWeldVisuallyInspected.HasValue Then
                    scCmd.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldVisuallyInspected", SqlDbType.Bit).Value = blnWeldVisuallyInspected
                End If
                If Not blnWeldMeetInspection.HasValue Then
                    scCmd.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldMeetInspection", SqlDbType.Bit).Value = blnWeldMeetInspection
                End If
                If strInspectionComment Is Nothing Then
                    scCmd.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                End If
                ' SqlDbType.DateTime maps to SQL datetime, whose range starts far later than
                ' Date.MinValue. An out-of-range Date passed with HasValue True is accepted here
                ' but fails when ExecuteNonQuery runs, and reaches the caller wrapped in
                ' ApplicationException. The datetime type also rounds the time part to steps of
                ' about a three-hundredth of a second, so 10:15:30.4567 is stored as 10:15:30.457.
                If Not dtStartDate.HasValue Then
                    scCmd.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                End If
                ' A signature string and its sign date are independent arguments. A signature may
                ' be stored with a NULL date, or a date with a NULL signature.
                If strWelderSignature Is Nothing Then
                    scCmd.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WelderSignature", SqlDbType.NVarChar).Value = strWelderSignature
                End If
                If Not dtWelderSignDate.HasValue Then
                    scCmd.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WelderSignDate", SqlDbType.DateTime).Value = dtWelderSignDate
                End If
                If strInspectorSignature Is Nothing Then
                    scCmd.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@InspectorSignature", SqlDbType.NVarChar).Value = strInspectorSignature
                End If
                If Not dtInspectorSignDate.HasValue Then
                    scCmd.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@InspectorSignDate", SqlDbType.DateTime).Value = dtInspectorSignDate
                End If
                ' CreatedDate and ModifiedDate hold exactly what the caller passes, because
                ' nothing here stamps the current time. An empty value inserts NULL, and because
                ' the column is named in the INSERT, any default the table defines is bypassed.
                If Not dtCreatedDate.HasValue Then
                    scCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If strWeldBatchNo Is Nothing Then
                    scCmd.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                End If
                ' The verticality readings are strings, so they are stored as typed, with no
                ' numeric parsing, unit handling or range check.
                If strWeldVerticalityH Is Nothing Then
                    scCmd.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerticalityH
                End If
                If strWeldVerticalityV Is Nothing Then
                    scCmd.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerticalityV
                End If
                ' The tolerance flags come from the caller and are not computed from the
                ' verticality readings above. The code never checks that a stored flag agrees with
                ' its reading.
                If Not blnWeldWithInToleranceH.HasValue Then
                    scCmd.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWeldWithInToleranceH
                End If
                If Not blnWeldWithInToleranceV.HasValue Then
                    scCmd.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWeldWithInToleranceV
                End If
                ' The splice readings and flags follow the same rules as the weld readings and
                ' flags: text stored as given, flags stored as 1, 0 or NULL.
                If strSpliceVerticalityH Is Nothing Then
                    scCmd.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@SpliceVerticalityH", SqlDbType.NVarChar).Value = strSpliceVerticalityH
                End If
                If strSpliceVerticalityV Is Nothing Then
                    scCmd.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@SpliceVerticalityV", SqlDbType.NVarChar).Value = strSpliceVerticalityV
                End If
                If Not blnSpliceWithInToleranceH.HasValue Then
                    scCmd.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@SpliceWithInToleranceH", SqlDbType.Bit).Value = blnSpliceWithInToleranceH
                End If
                If Not blnSpliceWithInToleranceV.HasValue Then
                    scCmd.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@SpliceWithInToleranceV", SqlDbType.Bit).Value = blnSpliceWithInToleranceV
                End If
                If Not blnIsWeldInspected.HasValue Then
                    scCmd.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@IsWeldInspected", SqlDbType.Bit).Value = blnIsWeldInspected
                End If
                ' PipeExtensionID follows the same HasValue rule as LocationID, so an empty
                ' Nullable leaves the column NULL while a set value is bound as a plain Guid.
                If Not guidPipeExtensionID.HasValue Then
                    scCmd.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                End If
                ' PileLength and PileDiameter are strings as well, so any units or number format
                ' are whatever the caller supplies.
                If strPileLength Is Nothing Then
                    scCmd.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                End If
                If strPileDiameter Is Nothing Then
                    scCmd.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCmd.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If
                ' ExecuteNonQuery needs the connection already open. On a closed connection it
                ' throws InvalidOperationException, which the general Catch wraps. Its
                ' rows-affected count is discarded, so success is signalled only by the method
                ' returning without an exception.
                scCmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A bare Throw rethrows the ThreadAbortException with its own type and stack trace.
            ' Without this clause the general handler below would wrap it in an
            ' ApplicationException. Catch clauses are tried from top to bottom, so this one must
            ' stay above the general Exception clause.
            Throw
        Catch ex As Exception
            ' Every other failure, from a closed connection to a server-side error, becomes an
            ' ApplicationException. For example, if the server raises an error with message M, the
            ' caller sees "clsDBWelding.Insert: Error inserting record to table "Welding": M".
            ' InnerException keeps the original exception, so code that needs a SqlException error
            ' number must look there rather than at the outer exception.
            Throw New ApplicationException("clsDBWelding.Insert: Error inserting record to table ""Welding"": " + ex.Message, ex)
        End Try
    End Sub
End Class
