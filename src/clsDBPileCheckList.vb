' Writes single checklist rows into the PileCheckList table of a SQL Server database through
' ADO.NET parameterized INSERT statements. Four Shared Insert overloads share one SQL text and one
' way of binding parameters. They differ in two ways: whether the method opens its own connection
' from g_strConnectionString or runs on a connection the caller supplies and keeps open, and
' whether the method generates the primary key with Guid.NewGuid and returns it or takes the key
' from the caller. Each optional column arrives as a Nullable value or a String and is written as
' SQL NULL when it holds Nothing. Every failure except a thread abort leaves the method as an
' ApplicationException wrapping the original error.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileCheckList

#Region " Insert record methods "

    ' ****************************************************************
    '  Inserts a row into the PileCheckList table. It generates a new
    '  GUID for the primary key. The method returns the GUID used in
    '  the insert.
    ' ****************************************************************
    Public Shared Function Insert(ByVal guidPipeRecordID As System.Nullable(Of System.Guid), ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As System.String, ByVal blnIpilerReady As System.Nullable(Of System.Boolean), ByVal blnPredrillComplete As System.Nullable(Of System.Boolean), ByVal blnOffsetsChecked As System.Nullable(Of System.Boolean), ByVal blnVerticalityChecked As System.Nullable(Of System.Boolean), ByVal blnCutOffLevelKnown As System.Nullable(Of System.Boolean), ByVal blnExclusionZone As System.Nullable(Of System.Boolean), ByVal blnClampInPlace As System.Nullable(Of System.Boolean), ByVal blnHelmetOK As System.Nullable(Of System.Boolean), ByVal blnDepthMarkOK As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid

        ' Generates the key, opens a private connection, binds all fifteen parameters and runs the
        ' INSERT. The key is returned only when the statement completes without error; otherwise
        ' the caller receives an ApplicationException and no key, so getting a GUID back means the
        ' insert went through.
        Try
            ' Must have a value for the primary key field, so generate a value
            Const strSQL As String = "INSERT INTO [PileCheckList] ([PileCheckListID], [PipeRecordID], [LocationID], " & _
                "[PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], " & _
                "[ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate]) " & _
                "VALUES (@PileCheckListID, @PipeRecordID, @LocationID, @PileNumber, @IpilerReady, @PredrillComplete, " & _
                "@OffsetsChecked, @VerticalityChecked, @CutOffLevelKnown, @ExclusionZone, @ClampInPlace, @HelmetOK, " & _
                "@DepthMarkOK, @CreatedDate, @ModifiedDate)"

            ' Guid to hold next value of primary key field
            Dim guidNextPK As Guid = Guid.NewGuid

            ' Create the connection and command
            Using gCon As New SqlClient.SqlConnection(g_strConnectionString)
                ' Opened before the command is built and run because ExecuteNonQuery requires an
                ' open connection. The connection lives only for this one statement, so the insert
                ' is not part of any transaction the caller may hold on another connection.
                gCon.Open()

                ' The SQL text is a constant and every value travels as a typed parameter, so a
                ' pile number containing quotes or brackets is sent as data and never changes the
                ' statement itself.
                Using gCmd As New SqlClient.SqlCommand(strSQL, gCon)

                    ' Add the parameters. Specify the parameter name, type, and value.
                    gCmd.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidNextPK
                    ' Each optional column follows the same two-branch rule. A Nullable with no
                    ' value boxes to Nothing, and a parameter whose Value is Nothing counts as not
                    ' supplied, which SqlClient rejects at execution; DBNull.Value is sent instead
                    ' so the column gets SQL NULL. For example, passing Nothing for
                    ' guidPipeRecordID stores NULL in PipeRecordID, while passing a GUID stores
                    ' that GUID.
                    If guidPipeRecordID Is Nothing Then
                        gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        ' A Nullable that holds a value boxes to its underlying Guid, so the
                        ' parameter receives a plain Guid that matches the UniqueIdentifier type.
                        gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    End If
                    If guidLocationID Is Nothing Then
                        gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' String is a reference type, so only Nothing takes the NULL branch; any other
                    ' string, including a zero-length one, is written as a value rather than NULL.
                    If strPileNumber Is Nothing Then
                        gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' No size is given for NVarChar, so SqlClient takes the parameter length
                        ' from the string itself. A value longer than the PileNumber column allows
                        ' is refused by the server at execution and surfaces through the general
                        ' catch below.
                        gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' Each checklist flag is bound as a bit with three distinguishable states:
                    ' True is stored as 1, False as 0, and Nothing as NULL. For example,
                    ' blnHelmetOK = False records a negative answer, while blnHelmetOK = Nothing
                    ' records no answer at all.
                    If blnIpilerReady Is Nothing Then
                        gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        ' As with the GUIDs, the Nullable boxes to a plain Boolean here, which the
                        ' Bit parameter accepts directly.
                        gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = blnIpilerReady
                    End If
                    If blnPredrillComplete Is Nothing Then
                        gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = blnPredrillComplete
                    End If
                    If blnOffsetsChecked Is Nothing Then
                        gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = blnOffsetsChecked
                    End If
                    If blnVerticalityChecked Is Nothing Then
                        gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = blnVerticalityChecked
                    End If
                    If blnCutOffLevelKnown Is Nothing Then
                        gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = blnCutOffLevelKnown
                    End If
                    If blnExclusionZone Is Nothing Then
                        gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = blnExclusionZone
                    End If
                    If blnClampInPlace Is Nothing Then
                        gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = blnClampInPlace
                    End If
                    If blnHelmetOK Is Nothing Then
                        gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = blnHelmetOK
                    End If
                    If blnDepthMarkOK Is Nothing Then
                        gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = blnDepthMarkOK
                    End If
                    ' SqlDbType.DateTime is the older SQL Server datetime type, whose range and
                    ' precision are narrower than those of .NET DateTime. A value such as
                    ' DateTime.MinValue lies below its lower bound and makes the execute fail.
                    ' Stored times are rounded to steps of about three milliseconds, so a value
                    ' read back may differ slightly from the one passed in.
                    If dtCreatedDate Is Nothing Then
                        ' The column is named in the INSERT list, so an explicit NULL is written
                        ' here even if the table defines a default for CreatedDate or
                        ' ModifiedDate.
                        gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        ' This method never fills in either date itself. Whatever the caller
                        ' passes is stored as given, so the two dates are only as consistent as
                        ' the callers keep them.
                        gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate Is Nothing Then
                        gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' Execute the insert
                    gCmd.ExecuteNonQuery()

                End Using

                ' Explicit close ahead of the Using block's Dispose. If ExecuteNonQuery throws,
                ' this line is skipped, but Dispose at End Using still closes the connection, so
                ' the error path does not leave it open.
                gCon.Close()
            End Using

            ' The affected-row count from ExecuteNonQuery is not examined; success is signalled
            ' only by the absence of an exception. The returned value is the PileCheckListID of
            ' the new row, ready for follow-up queries or for rows that refer to it.
            Return guidNextPK

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged with Throw, which keeps its type and stack
            ' trace and stops the general handler below from wrapping it into an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' All other failures are wrapped: a connection that cannot open, a row the server
            ' refuses, or an out-of-range date. The message is prefixed with the method and table
            ' names, and the original exception is kept as InnerException, so callers that need
            ' the SqlException details must read ex.InnerException.
            Throw New System.ApplicationException("clsDBPileCheckList.Insert: Error inserting record to table ""PileCheckList"": " + ex.Message, ex)
        End Try

    End Function

    ' ****************************************************************
    '  Inserts a row into the PileCheckList table, using the given
    '  guidPileCheckListID as the primary key.
    ' ****************************************************************
    Public Shared Sub Insert(ByVal guidPileCheckListID As System.Guid, ByVal guidPipeRecordID As System.Nullable(Of System.Guid), ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As System.String, ByVal blnIpilerReady As System.Nullable(Of System.Boolean), ByVal blnPredrillComplete As System.Nullable(Of System.Boolean), ByVal blnOffsetsChecked As System.Nullable(Of System.Boolean), ByVal blnVerticalityChecked As System.Nullable(Of System.Boolean), ByVal blnCutOffLevelKnown As System.Nullable(Of System.Boolean), ByVal blnExclusionZone As System.Nullable(Of System.Boolean), ByVal blnClampInPlace As System.Nullable(Of System.Boolean), ByVal blnHelmetOK As System.Nullable(Of System.Boolean), ByVal blnDepthMarkOK As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))

        ' Follows the same steps as the key-generating overload, except that the key comes from
        ' guidPileCheckListID and nothing is returned. The caller is responsible for supplying a
        ' key not already in use; if the server refuses the row, that error reaches the caller
        ' wrapped in ApplicationException.
        Try
            ' The column list, the VALUES list and the parameter names bound below must stay
            ' aligned. The same text is repeated in every overload, so a column change has to be
            ' made in all four copies.
            Const strSQL As String = "INSERT INTO [PileCheckList] ([PileCheckListID], [PipeRecordID], [LocationID], " & _
                "[PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], " & _
                "[ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate]) " & _
                "VALUES (@PileCheckListID, @PipeRecordID, @LocationID, @PileNumber, @IpilerReady, @PredrillComplete, " & _
                "@OffsetsChecked, @VerticalityChecked, @CutOffLevelKnown, @ExclusionZone, @ClampInPlace, @HelmetOK, " & _
                "@DepthMarkOK, @CreatedDate, @ModifiedDate)"

            ' Create the connection and command
            Using gCon As New SqlClient.SqlConnection(g_strConnectionString)
                ' Each call gets its own connection, opened here and closed at End Using. Repeated
                ' calls therefore run as separate statements and share no transaction with one
                ' another.
                gCon.Open()

                ' Parameters are matched to placeholders by name, so the order of the Add calls
                ' need not follow the column order. However, every placeholder in strSQL needs a
                ' matching Add, or the server reports an undeclared variable.
                Using gCmd As New SqlClient.SqlCommand(strSQL, gCon)

                    ' Add the parameters. Specify the parameter name, type, and value.
                    gCmd.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidPileCheckListID
                    ' The Nothing-to-DBNull rule is the same as in the first overload for every
                    ' optional column. Identical arguments therefore produce identical rows in all
                    ' four overloads, apart from the key.
                    If guidPipeRecordID Is Nothing Then
                        gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    End If
                    If guidLocationID Is Nothing Then
                        gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    If strPileNumber Is Nothing Then
                        gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' A present string is bound as given, with its length taken from the
                        ' value, as in the first overload.
                        gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If blnIpilerReady Is Nothing Then
                        gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = blnIpilerReady
                    End If
                    If blnPredrillComplete Is Nothing Then
                        gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = blnPredrillComplete
                    End If
                    If blnOffsetsChecked Is Nothing Then
                        gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = blnOffsetsChecked
                    End If
                    If blnVerticalityChecked Is Nothing Then
                        gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = blnVerticalityChecked
                    End If
                    If blnCutOffLevelKnown Is Nothing Then
                        gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = blnCutOffLevelKnown
                    End If
                    If blnExclusionZone Is Nothing Then
                        gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = blnExclusionZone
                    End If
                    If blnClampInPlace Is Nothing Then
                        gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = blnClampInPlace
                    End If
                    If blnHelmetOK Is Nothing Then
                        gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = blnHelmetOK
                    End If
                    If blnDepthMarkOK Is Nothing Then
                        gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = blnDepthMarkOK
                    End If
                    If dtCreatedDate Is Nothing Then
                        gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        ' The date ranges and rounding described for the first overload apply here
                        ' as well.
                        gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate Is Nothing Then
                        gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' Execute the insert
                    gCmd.ExecuteNonQuery()

                End Using

                ' If the execute throws, this close is skipped, but the enclosing Using still
                ' disposes the connection.
                gCon.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, matching the other overloads.
            Throw
        Catch ex As Exception
            ' Uses the same message text as the other overloads, so the message alone does not
            ' show which Insert overload failed; the exception's stack trace does.
            Throw New System.ApplicationException("clsDBPileCheckList.Insert: Error inserting record to table ""PileCheckList"": " + ex.Message, ex)
        End Try

    End Sub

    ' ****************************************************************
    '  Inserts a row into the PileCheckList table over the given open
    '  connection. It generates a new GUID for the primary key. The
    '  method returns the GUID used in the insert.
    ' ****************************************************************
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPipeRecordID As System.Nullable(Of System.Guid), ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As System.String, ByVal blnIpilerReady As System.Nullable(Of System.Boolean), ByVal blnPredrillComplete As System.Nullable(Of System.Boolean), ByVal blnOffsetsChecked As System.Nullable(Of System.Boolean), ByVal blnVerticalityChecked As System.Nullable(Of System.Boolean), ByVal blnCutOffLevelKnown As System.Nullable(Of System.Boolean), ByVal blnExclusionZone As System.Nullable(Of System.Boolean), ByVal blnClampInPlace As System.Nullable(Of System.Boolean), ByVal blnHelmetOK As System.Nullable(Of System.Boolean), ByVal blnDepthMarkOK As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid

        ' Behaves like the first overload but borrows the caller's connection. It neither opens
        ' nor closes scConnection, so the caller must open it beforehand and stays responsible for
        ' closing and disposing it. This allows several inserts to reuse one connection. If
        ' scConnection is not open, ExecuteNonQuery throws InvalidOperationException, which
        ' arrives wrapped in ApplicationException like any other failure.
        Try
            ' Must have a value for the primary key field, so generate a value
            Const strSQL As String = "INSERT INTO [PileCheckList] ([PileCheckListID], [PipeRecordID], [LocationID], " & _
                "[PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], " & _
                "[ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate]) " & _
                "VALUES (@PileCheckListID, @PipeRecordID, @LocationID, @PileNumber, @IpilerReady, @PredrillComplete, " & _
                "@OffsetsChecked, @VerticalityChecked, @CutOffLevelKnown, @ExclusionZone, @ClampInPlace, @HelmetOK, " & _
                "@DepthMarkOK, @CreatedDate, @ModifiedDate)"

            ' Guid to hold next value of primary key field
            Dim guidNextPK As Guid = Guid.NewGuid

            ' Create the command
            Using gCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters. Specify the parameter name, type, and value.
                gCmd.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidNextPK
                ' Parameter binding is identical to the self-connecting overloads; only the
                ' connection's ownership differs.
                If guidPipeRecordID Is Nothing Then
                    gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                End If
                If guidLocationID Is Nothing Then
                    gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    ' The pile number is bound as an NVarChar sized from the value, so an overlong
                    ' string fails at the server rather than here.
                    gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If blnIpilerReady Is Nothing Then
                    gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = blnIpilerReady
                End If
                If blnPredrillComplete Is Nothing Then
                    gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = blnPredrillComplete
                End If
                If blnOffsetsChecked Is Nothing Then
                    gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = blnOffsetsChecked
                End If
                If blnVerticalityChecked Is Nothing Then
                    gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = blnVerticalityChecked
                End If
                If blnCutOffLevelKnown Is Nothing Then
                    gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = blnCutOffLevelKnown
                End If
                If blnExclusionZone Is Nothing Then
                    gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = blnExclusionZone
                End If
                If blnClampInPlace Is Nothing Then
                    gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = blnClampInPlace
                End If
                If blnHelmetOK Is Nothing Then
                    gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = blnHelmetOK
                End If
                If blnDepthMarkOK Is Nothing Then
                    gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = blnDepthMarkOK
                End If
                If dtCreatedDate Is Nothing Then
                    gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Execute the insert
                gCmd.ExecuteNonQuery()

            End Using

            ' The generated key is returned while scConnection remains open for the caller's next
            ' statement. Only the command is disposed at End Using, not the connection.
            Return guidNextPK

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unchanged here too; the borrowed connection is left as it
            ' was for the caller to clean up.
            Throw
        Catch ex As Exception
            ' The failure is wrapped while the caller's connection stays open and in the caller's
            ' hands; whether it is still usable after a server error is for the caller to judge.
            Throw New System.ApplicationException("clsDBPileCheckList.Insert: Error inserting record to table ""PileCheckList"": " + ex.Message, ex)
        End Try

    End Function

    ' ****************************************************************
    '  Inserts a row into the PileCheckList table over the given open
    '  connection, using the given guidPileCheckListID as the primary key.
    ' ****************************************************************
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPileCheckListID As System.Guid, ByVal guidPipeRecordID As System.Nullable(Of System.Guid), ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As System.String, ByVal blnIpilerReady As System.Nullable(Of System.Boolean), ByVal blnPredrillComplete As System.Nullable(Of System.Boolean), ByVal blnOffsetsChecked As System.Nullable(Of System.Boolean), ByVal blnVerticalityChecked As System.Nullable(Of System.Boolean), ByVal blnCutOffLevelKnown As System.Nullable(Of System.Boolean), ByVal blnExclusionZone As System.Nullable(Of System.Boolean), ByVal blnClampInPlace As System.Nullable(Of System.Boolean), ByVal blnHelmetOK As System.Nullable(Of System.Boolean), ByVal blnDepthMarkOK As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))

        ' Combines the caller's connection with the caller's key: no connection is opened or
        ' closed, and no key is generated or returned. This suits callers that already know the
        ' PileCheckListID and are inserting several rows over one open connection.
        Try
            ' This is the fourth copy of the INSERT text; it must match the other three and the
            ' parameter names bound below.
            Const strSQL As String = "INSERT INTO [PileCheckList] ([PileCheckListID], [PipeRecordID], [LocationID], " & _
                "[PileNumber], [IpilerReady], [PredrillComplete], [OffsetsChecked], [VerticalityChecked], [CutOffLevelKnown], " & _
                "[ExclusionZone], [ClampInPlace], [HelmetOK], [DepthMarkOK], [CreatedDate], [ModifiedDate]) " & _
                "VALUES (@PileCheckListID, @PipeRecordID, @LocationID, @PileNumber, @IpilerReady, @PredrillComplete, " & _
                "@OffsetsChecked, @VerticalityChecked, @CutOffLevelKnown, @ExclusionZone, @ClampInPlace, @HelmetOK, " & _
                "@DepthMarkOK, @CreatedDate, @ModifiedDate)"

            ' Create the command
            Using gCmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters. Specify the parameter name, type, and value.
                gCmd.Parameters.Add("@PileCheckListID", SqlDbType.UniqueIdentifier).Value = guidPileCheckListID
                ' The same NULL rule applies to every optional column, so an argument left as
                ' Nothing becomes NULL in its column.
                If guidPipeRecordID Is Nothing Then
                    gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                End If
                If guidLocationID Is Nothing Then
                    gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    ' A non-Nothing string is sent unchanged, with its length taken from the
                    ' value.
                    gCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If blnIpilerReady Is Nothing Then
                    gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@IpilerReady", SqlDbType.Bit).Value = blnIpilerReady
                End If
                If blnPredrillComplete Is Nothing Then
                    gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@PredrillComplete", SqlDbType.Bit).Value = blnPredrillComplete
                End If
                If blnOffsetsChecked Is Nothing Then
                    gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@OffsetsChecked", SqlDbType.Bit).Value = blnOffsetsChecked
                End If
                If blnVerticalityChecked Is Nothing Then
                    gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@VerticalityChecked", SqlDbType.Bit).Value = blnVerticalityChecked
                End If
                If blnCutOffLevelKnown Is Nothing Then
                    gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@CutOffLevelKnown", SqlDbType.Bit).Value = blnCutOffLevelKnown
                End If
                If blnExclusionZone Is Nothing Then
                    gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@ExclusionZone", SqlDbType.Bit).Value = blnExclusionZone
                End If
                If blnClampInPlace Is Nothing Then
                    gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@ClampInPlace", SqlDbType.Bit).Value = blnClampInPlace
                End If
                If blnHelmetOK Is Nothing Then
                    gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@HelmetOK", SqlDbType.Bit).Value = blnHelmetOK
                End If
                If blnDepthMarkOK Is Nothing Then
                    gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@DepthMarkOK", SqlDbType.Bit).Value = blnDepthMarkOK
                End If
                If dtCreatedDate Is Nothing Then
                    gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    ' The date is passed through as given, subject to the range and rounding
                    ' limits of the datetime type.
                    gCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    gCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Execute the insert
                gCmd.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown as is, keeping it out of the ApplicationException wrap
            ' below.
            Throw
        Catch ex As Exception
            ' Other errors, including a refused key, an unopened connection or an out-of-range
            ' date, are reported with the shared message prefix and the original exception as
            ' InnerException.
            Throw New System.ApplicationException("clsDBPileCheckList.Insert: Error inserting record to table ""PileCheckList"": " + ex.Message, ex)
        End Try

    End Sub

#End Region

End Class
