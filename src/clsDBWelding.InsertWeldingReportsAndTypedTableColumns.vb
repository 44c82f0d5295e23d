' Reads and writes rows of the Welding table in SQL Server and defines a typed in-memory table for
' those rows. The two Delete overloads run on a connection the caller has already opened, and one
' of them also runs inside the caller's transaction. The insert, lookup and count methods each
' open and close their own connection from g_strConnectionString. InsertWelding creates the row's
' GUID key itself, turns Nothing strings and empty Nullable values into database NULLs, and
' returns that key. Every database method wraps a failure in an ApplicationException that keeps
' the original as its inner exception, though Delete lets a thread abort pass through unchanged.
' clsDtWelding holds one DataColumn field per column, exposes each through a read-only property,
' and hands rows back as clsDrWelding.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBWelding

#Region "Delete Data from Table"
    ''' <summary>
    ''' Removes the Welding row whose WeldingID matches, on a connection the caller supplies and
    ''' must already have opened. Only the command is created and disposed here, so the connection
    ''' stays open and remains the caller's to close. A GUID that matches no row is not an error:
    ''' ExecuteNonQuery then affects zero rows, and that count is discarded.
    ''' </summary>
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidWeldingID As System.Guid)
        Try
            ' Define Delete statement
            Dim strDelete As String = "DELETE FROM [Welding] WHERE [WeldingID] = @WeldingID"

            Using scCommand As New SqlCommand(strDelete, scConnection)
                ' AddWithValue infers the SQL type from the Guid argument, which gives a
                ' uniqueidentifier parameter without naming the type.
                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                ' Execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A plain Throw rethrows the abort unchanged, so the general handler below does not
            ' bury it inside an ApplicationException. This catch must stay ahead of the Exception
            ' catch, because the first matching Catch wins.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a closed connection or a server error, is wrapped with
            ' the method and table name. The original exception stays reachable through
            ' InnerException.
            Throw New ApplicationException("clsDBWelding.Delete: Error deleting data from table """ & _
             "Welding" & """: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same delete as the overload above, but the command joins stTransaction, so the
    ''' removal commits or rolls back with the caller's other work. The transaction must belong to
    ''' scConnection. SqlCommand refuses to run on a connection with a pending local transaction
    ''' unless the command is given that transaction, so callers inside a transaction need this
    ''' overload rather than the first.
    ''' </summary>
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldingID As System.Guid)
        Try
            ' Define Delete statement
            Dim strDelete As String = "DELETE FROM [Welding] WHERE [WeldingID] = @WeldingID"

            ' Passing the transaction to the constructor sets scCommand.Transaction before
            ' execution. Leaving it out would make ExecuteNonQuery throw while the transaction is
            ' open.
            Using scCommand As New SqlCommand(strDelete, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@WeldingID", guidWeldingID)

                ' Execute query
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts bypass the wrapping here too, for the same reason as in the first
            ' overload.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.Delete: Error deleting data from table """ & _
             "Welding" & """: " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region " Insert to Table "
    ''' <summary>
    ''' Inserts one Welding row and returns the GUID created for it as the key. Columns absent from
    ''' the INSERT list, such as LocationID and the inspection and signature fields, get whatever
    ''' the database assigns to an omitted column. The insert runs on its own connection, so it is
    ''' not part of any transaction the caller holds elsewhere; the row stays even if the caller's
    ''' later work is rolled back.
    ''' </summary>
    Public Shared Function InsertWelding(ByVal strPileNumber As String, ByVal strPileLength As String, ByVal strPileDiameter As String, ByVal strPipeNumber As String, ByVal blnIsVerticalitySquare As System.Nullable(Of Boolean), ByVal blnIsSunny As System.Nullable(Of Boolean), ByVal blnIsOvercast As System.Nullable(Of Boolean), ByVal blnIsCold As System.Nullable(Of Boolean), ByVal blnIsWet As System.Nullable(Of Boolean), ByVal blnIsRaining As System.Nullable(Of Boolean), ByVal blnIsCleanWithBrush As System.Nullable(Of Boolean), ByVal blnIsCleanUseGrinder As System.Nullable(Of Boolean), ByVal blnIsSandBlast As System.Nullable(Of Boolean), ByVal blnIsPreheat As System.Nullable(Of Boolean), ByVal blnIsOther As System.Nullable(Of Boolean), ByVal strPileSurfaceOther As String, ByVal strWeldProcedure As String, ByVal strWelderName As String, ByVal strWeldDescription As String, ByVal strWeldBatchNo As String, ByVal strWeldVerH As String, ByVal blnWithInToleranceH As System.Nullable(Of Boolean), ByVal strWeldVerV As String, ByVal blnWithInToleranceV As System.Nullable(Of Boolean), ByVal dtStartDate As System.Nullable(Of Date), ByVal dtCreatedDate As System.Nullable(Of Date), ByVal guidPipeExtensionID As System.Nullable(Of System.Guid)) As System.Guid
        Try
            ' Define INSERT INTO statement
            Dim strInsert As String = "INSERT INTO [Welding] ([WeldingID], [PileNumber], [PileLength], [PileDiameter], [PipeNumber], [IsVerticalitySquare], [IsSunny], [IsOvercast], [IsCold], " & _
                                      "[IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], [WeldProcedure], [WelderName], [WeldDescription]," & _
                                      "[WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], [StartDate], [CreatedDate], [PipeExtensionID]" & _
                                      ") VALUES (@WeldingID, @PileNumber, @PileLength, @PileDiameter, @PipeNumber, @IsVerticalitySquare, @IsSunny, @IsOvercast, @IsCold, @IsWet, @IsRaining, @IsCleanWithBrush, " & _
                                      "@IsCleanUseGrinder, @IsSandBlast, @IsPreheat, @IsOther, @PileSurfaceOther, @WeldProcedure, @WelderName, @WeldDescription, @WeldBatchNo, @WeldVerticalityH, @WeldVerticalityV, @WeldWithInToleranceH, @WeldWithInToleranceV, @StartDate, @CreatedDate, @PipeExtensionID)"
            ' The key is generated on the client before the insert, so the returned value is known
            ' without reading anything back from the server.
            Dim guidNewID As System.Guid = System.Guid.NewGuid

            ' A fresh connection is used for each call, and with no transaction the insert commits
            ' as soon as ExecuteNonQuery returns.
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The connection must be open before ExecuteNonQuery. The Using block disposes the
                ' connection even if the command fails.
                scConnection.Open()

                Using scCommand As New SqlCommand(strInsert, scConnection)
                    ' Add parameters and values
                    scCommand.Parameters.Add("@WeldingID", SqlDbType.UniqueIdentifier).Value = guidNewID
                    ' Each string argument is tested with Is Nothing: Nothing becomes DBNull and
                    ' therefore a NULL column, while an empty string is stored as a real value.
                    ' For example, strPileNumber = "" stores an empty PileNumber, and
                    ' strPileNumber = Nothing stores NULL. No Size is set on the NVarChar
                    ' parameters, so ADO.NET takes each size from the value's length when the
                    ' command runs.
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strPileLength Is Nothing Then
                        scCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileLength", SqlDbType.NVarChar).Value = strPileLength
                    End If
                    If strPileDiameter Is Nothing Then
                        scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If
                    If strPipeNumber Is Nothing Then
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    ' Nullable Boolean arguments follow the same rule through HasValue. An empty
                    ' Nullable becomes NULL, and a present value is boxed as its Boolean, so True
                    ' is written as bit 1 and False as bit 0.
                    If blnIsVerticalitySquare.HasValue = False Then
                        scCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsVerticalitySquare", SqlDbType.Bit).Value = blnIsVerticalitySquare
                    End If
                    If blnIsSunny.HasValue = False Then
                        scCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsSunny", SqlDbType.Bit).Value = blnIsSunny
                    End If
                    If blnIsOvercast.HasValue = False Then
                        scCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsOvercast", SqlDbType.Bit).Value = blnIsOvercast
                    End If
                    If blnIsCold.HasValue = False Then
                        scCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsCold", SqlDbType.Bit).Value = blnIsCold
                    End If
                    If blnIsWet.HasValue = False Then
                        scCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsWet", SqlDbType.Bit).Value = blnIsWet
                    End If
                    If blnIsRaining.HasValue = False Then
                        scCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsRaining", SqlDbType.Bit).Value = blnIsRaining
                    End If
                    If blnIsCleanWithBrush.HasValue = False Then
                        scCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsCleanWithBrush", SqlDbType.Bit).Value = blnIsCleanWithBrush
                    End If
                    If blnIsCleanUseGrinder.HasValue = False Then
                        scCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsCleanUseGrinder", SqlDbType.Bit).Value = blnIsCleanUseGrinder
                    End If
                    If blnIsSandBlast.HasValue = False Then
                        scCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsSandBlast", SqlDbType.Bit).Value = blnIsSandBlast
                    End If
                    If blnIsPreheat.HasValue = False Then
                        scCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsPreheat", SqlDbType.Bit).Value = blnIsPreheat
                    End If
                    If blnIsOther.HasValue = False Then
                        scCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsOther", SqlDbType.Bit).Value = blnIsOther
                    End If
                    If strPileSurfaceOther Is Nothing Then
                        scCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileSurfaceOther", SqlDbType.NVarChar).Value = strPileSurfaceOther
                    End If
                    If strWeldProcedure Is Nothing Then
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                    End If
                    If strWelderName Is Nothing Then
                        scCommand.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    End If
                    If strWeldDescription Is Nothing Then
                        scCommand.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldDescription", SqlDbType.NVarChar).Value = strWeldDescription
                    End If
                    If strWeldBatchNo Is Nothing Then
                        scCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldBatchNo", SqlDbType.NVarChar).Value = strWeldBatchNo
                    End If
                    ' Parameters bind by name, not by position. Adding WeldVerticalityH, then
                    ' WeldWithInToleranceH, then WeldVerticalityV therefore need not follow the
                    ' column order in the INSERT text. What must match is each name, because a
                    ' name that appears in the SQL but is never added makes the server reject the
                    ' statement.
                    If strWeldVerH Is Nothing Then
                        scCommand.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldVerticalityH", SqlDbType.NVarChar).Value = strWeldVerH
                    End If
                    If blnWithInToleranceH.HasValue = False Then
                        scCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldWithInToleranceH", SqlDbType.Bit).Value = blnWithInToleranceH
                    End If
                    If strWeldVerV Is Nothing Then
                        scCommand.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldVerticalityV", SqlDbType.NVarChar).Value = strWeldVerV
                    End If
                    If blnWithInToleranceV.HasValue = False Then
                        scCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldWithInToleranceV", SqlDbType.Bit).Value = blnWithInToleranceV
                    End If
                    ' Dates are sent as SqlDbType.DateTime, which has a narrower range than the
                    ' .NET Date type. A value such as Date.MinValue fails the insert instead of
                    ' being stored. CreatedDate is stored exactly as the caller passes it; nothing
                    ' here fills it in.
                    If dtStartDate.HasValue = False Then
                        scCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    ' An empty guidPipeExtensionID stores NULL. A present GUID is stored as a
                    ' uniqueidentifier exactly as given, and nothing here checks that it exists
                    ' anywhere.
                    If guidPipeExtensionID.HasValue = False Then
                        scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    End If

                    ' Execute query
                    scCommand.ExecuteNonQuery()
                End Using

                ' Close is followed by Dispose at End Using. On success the explicit Close changes
                ' nothing, and on failure Dispose still releases the connection.
                scConnection.Close()
            End Using

            ' This line is reached only after ExecuteNonQuery succeeded, so the returned GUID
            ' names a row that was written.
            Return guidNewID
        Catch ex As Exception
            ' Every exception, with no special case for thread aborts, is wrapped in an
            ' ApplicationException that carries the table name and keeps the original as
            ' InnerException.
            Throw New ApplicationException("clsDBWelding.Insert: Error inserting record to table """ & _
             "Welding" & """: " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region " This is used for Pile Splicing Report "
    ''' <summary>
    ''' Returns every Welding row whose PileNumber equals the argument, as a new DataTable named
    ''' Welding with whatever columns SELECT * yields. When nothing matches, the result is an empty
    ''' table rather than Nothing. Because the comparison is SQL equality, rows with a NULL
    ''' PileNumber are never returned.
    ''' </summary>
    Public Shared Function GetRecordByPileNumber(ByVal strPileNumber) As DataTable
        Try
            ' Define SELECT statement
            Dim strSelect As String = "SELECT * FROM [Welding] WHERE PileNumber=@PileNumber"
            ' The table is assigned only inside the Using blocks, and the Return after them is
            ' reached only when Fill succeeded.
            Dim dtResult As DataTable

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    ' Add parameters and values
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", strPileNumber))

                    ' Execute query
                    Using daData As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable("Welding")
                        ' Fill adds a column per result column and a row per match into a plain
                        ' DataTable. That table shares the typed table's name but is not a
                        ' clsDtWelding.
                        daData.Fill(dtResult)
                    End Using
                End Using

                scConnection.Close()
            End Using

            Return dtResult
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetLatestRecord: Error retrieving data from table """ & _
                "Welding" & """: " & ex.Message, ex)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Counts the distinct PipeNumber values among Welding rows whose StartDate is at or before
    ''' startDate. COUNT(DISTINCT) skips NULL pipe numbers, and the filter drops rows whose
    ''' StartDate is NULL. For example, rows with pipe numbers P1, P1, P2 and NULL, all started
    ''' earlier, give 2.
    ''' </summary>
    Friend Shared Function GetCountPileSplicingDailyReport(ByVal startDate As Date) As Integer
        Dim iCount As Integer = 0

        Try
            Dim selectCmd As String
            ' The comparison includes the time of day. If startDate is midnight, a row started at
            ' 09:00 that same day is later and is not counted, so callers must pass the exact
            ' boundary they mean.
            selectCmd = "SELECT COUNT(DISTINCT PipeNumber) FROM [Welding] WHERE StartDate <= @StartDate"
            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using sqlCmd As New SqlCommand(selectCmd, conn)
                    With sqlCmd
                        ' SqlParameter infers DateTime from the Date value passed in.
                        .Parameters.Add(New SqlParameter("@StartDate", startDate))
                    End With
                    ' COUNT always returns exactly one row, so ExecuteScalar yields a number
                    ' rather than Nothing before CInt converts it.
                    iCount = CInt(sqlCmd.ExecuteScalar)
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBWelding.GetCountPileSplicingDailyReport: " & ex.Message, ex)
        End Try
        ' The initial zero is overwritten whenever the query succeeds. On failure the Catch
        ' rethrows, so zero is never returned as a sign of an error.
        Return iCount
    End Function

    Partial Friend Class clsDtWelding
        Inherits TypedTableBase(Of clsDBWelding.clsDrWelding)
        ''' <summary>
        ''' Each m_dc field holds the DataColumn for one Welding column and is handed out unchanged
        ''' by the matching Column property below. The class derives from TypedTableBase of
        ''' clsDrWelding, so enumerating it yields clsDrWelding rows without casts.
        ''' </summary>
        Private m_dcWeldingID As DataColumn
        Private m_dcPileNumber As DataColumn
        Private m_dcPipeNumber As DataColumn
        Private m_dcLocationID As DataColumn
        Private m_dcIsVerticalitySquare As DataColumn
        Private m_dcIsSunny As DataColumn
        Private m_dcIsOvercast As DataColumn
        Private m_dcIsCold As DataColumn
        Private m_dcIsWet As DataColumn
        Private m_dcIsRaining As DataColumn
        Private m_dcIsCleanWithBrush As DataColumn
        Private m_dcIsCleanUseGrinder As DataColumn
        Private m_dcIsSandBlast As DataColumn
        Private m_dcIsPreheat As DataColumn
        Private m_dcIsOther As DataColumn
        Private m_dcPileSurfaceOther As DataColumn
        Private m_dcWeldProcedure As DataColumn
        Private m_dcWelderName As DataColumn
        Private m_dcWeldDescription As DataColumn
        Private m_dcWeldVisuallyInspected As DataColumn
        Private m_dcWeldMeetInspection As DataColumn
        Private m_dcInspectionComment As DataColumn
        Private m_dcStartDate As DataColumn
        Private m_dcWelderSignature As DataColumn
        Private m_dcWelderSignDate As DataColumn
        Private m_dcInspectorSignature As DataColumn
        Private m_dcInspectorSignDate As DataColumn
        Private m_dcCreatedDate As DataColumn
        Private m_dcModifiedDate As DataColumn
        Private m_dcWeldBatchNo As DataColumn
        Private m_dcWeldVerticalityH As DataColumn
        Private m_dcWeldVerticalityV As DataColumn
        Private m_dcWeldWithInToleranceH As DataColumn
        Private m_dcWeldWithInToleranceV As DataColumn
        Private m_dcSpliceVerticalityH As DataColumn
        Private m_dcSpliceVerticalityV As DataColumn
        Private m_dcSpliceWithInToleranceH As DataColumn
        Private m_dcSpliceWithInToleranceV As DataColumn
        Private m_dcIsWeldInspected As DataColumn
        Private m_dcPipeExtensionID As DataColumn
        Private m_dcPileLength As DataColumn
        Private m_dcPileDiameter As DataColumn

        ''' <summary>
        ''' Builds an empty table named Welding. InitClass runs between BeginInit and EndInit, so
        ''' DataTable defers finishing its initialization until EndInit. TableName is set before
        ''' that bracket so the name is already in place.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Welding"
            Me.BeginInit()
            InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies the descriptive settings of an existing table but none of its columns or rows.
        ''' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
        ''' DataSet's; otherwise this table keeps its own defaults. The source table must belong to
        ''' a DataSet, because table.DataSet is read without a Nothing check.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name, so two CultureInfo objects for the same
            ' culture count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without any comparison to the DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Rebuilds the table during deserialization. The base constructor restores schema and rows
        ''' from info, and InitVars is called afterwards instead of InitClass.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As _
                    System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub

        ''' <summary>
        ''' Each Column property returns its field as it is, without creating or checking anything,
        ''' so it returns Nothing for a field that has not been set.
        ''' </summary>
        Public ReadOnly Property WeldingIDColumn() As DataColumn
            Get
                Return m_dcWeldingID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property PipeNumberColumn() As DataColumn
            Get
                Return Me.m_dcPipeNumber
            End Get
        End Property

        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return m_dcLocationID
            End Get
        End Property

        Public ReadOnly Property IsVerticalitySquareColumn() As DataColumn
            Get
                Return Me.m_dcIsVerticalitySquare
            End Get
        End Property

        Public ReadOnly Property IsSunnyColumn() As DataColumn
            Get
                Return Me.m_dcIsSunny
            End Get
        End Property

        Public ReadOnly Property IsOvercastColumn() As DataColumn
            Get
                Return Me.m_dcIsOvercast
            End Get
        End Property

        Public ReadOnly Property IsColdColumn() As DataColumn
            Get
                Return Me.m_dcIsCold
            End Get
        End Property

        Public ReadOnly Property IsWetColumn() As DataColumn
            Get
                Return Me.m_dcIsWet
            End Get
        End Property

        Public ReadOnly Property IsRainingColumn() As DataColumn
            Get
                Return Me.m_dcIsRaining
            End Get
        End Property

        Public ReadOnly Property IsCleanWithBrushColumn() As DataColumn
            Get
                Return Me.m_dcIsCleanWithBrush
            End Get
        End Property

        Public ReadOnly Property IsCleanUseGrinderColumn() As DataColumn
            Get
                Return Me.m_dcIsCleanUseGrinder
            End Get
        End Property

        Public ReadOnly Property IsSandBlastColumn() As DataColumn
            Get
                Return Me.m_dcIsSandBlast
            End Get
        End Property

        Public ReadOnly Property IsPreheatColumn() As DataColumn
            Get
                Return Me.m_dcIsPreheat
            End Get
        End Property

        Public ReadOnly Property IsOtherColumn() As DataColumn
            Get
                Return Me.m_dcIsOther
            End Get
        End Property

        Public ReadOnly Property PileSurfaceOtherColumn() As DataColumn
            Get
                Return Me.m_dcPileSurfaceOther
            End Get
        End Property

        Public ReadOnly Property WeldProcedureColumn() As DataColumn
            Get
                Return Me.m_dcWeldProcedure
            End Get
        End Property

        Public ReadOnly Property WelderNameColumn() As DataColumn
            Get
                Return Me.m_dcWelderName
            End Get
        End Property

        Public ReadOnly Property WeldDescriptionColumn() As DataColumn
            Get
                Return Me.m_dcWeldDescription
            End Get
        End Property

        Public ReadOnly Property WeldVisuallyInspectedColumn() As DataColumn
            Get
                Return Me.m_dcWeldVisuallyInspected
            End Get
        End Property

        Public ReadOnly Property WeldMeetInspectionColumn() As DataColumn
            Get
                Return Me.m_dcWeldMeetInspection
            End Get
        End Property

        Public ReadOnly Property InspectionCommentColumn() As DataColumn
            Get
                Return Me.m_dcInspectionComment
            End Get
        End Property

        Public ReadOnly Property StartDateColumn() As DataColumn
            Get
                Return Me.m_dcStartDate
            End Get
        End Property

        Public ReadOnly Property WelderSignatureColumn() As DataColumn
            Get
                Return Me.m_dcWelderSignature
            End Get
        End Property

        Public ReadOnly Property WelderSignDateColumn() As DataColumn
            Get
                Return Me.m_dcWelderSignDate
            End Get
        End Property

        Public ReadOnly Property InspectorSignatureColumn() As DataColumn
            Get
                Return Me.m_dcInspectorSignature
            End Get
        End Property

        Public ReadOnly Property InspectorSignDateColumn() As DataColumn
            Get
                Return Me.m_dcInspectorSignDate
            End Get
        End Property

        Public ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return Me.m_dcCreatedDate
            End Get
        End Property

        Public ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return Me.m_dcModifiedDate
            End Get
        End Property

        Public ReadOnly Property WeldBatchNoColumn() As DataColumn
            Get
                Return Me.m_dcWeldBatchNo
            End Get
        End Property

        Public ReadOnly Property WeldVerticalityHColumn() As DataColumn
            Get
                Return Me.m_dcWeldVerticalityH
            End Get
        End Property

        Public ReadOnly Property WeldVerticalityVColumn() As DataColumn
            Get
                Return Me.m_dcWeldVerticalityV
            End Get
        End Property

        Public ReadOnly Property WeldWithInToleranceHColumn() As DataColumn
            Get
                Return Me.m_dcWeldWithInToleranceH
            End Get
        End Property

        Public ReadOnly Property WeldWithInToleranceVColumn() As DataColumn
            Get
                Return Me.m_dcWeldWithInToleranceV
            End Get
        End Property

        Public ReadOnly Property SpliceVerticalityHColumn() As DataColumn
            Get
                Return Me.m_dcSpliceVerticalityH
            End Get
        End Property

        Public ReadOnly Property SpliceVerticalityVColumn() As DataColumn
            Get
                Return Me.m_dcSpliceVerticalityV
            End Get
        End Property

        Public ReadOnly Property SpliceWithInToleranceHColumn() As DataColumn
            Get
                Return Me.m_dcSpliceWithInToleranceH
            End Get
        End Property

        Public ReadOnly Property SpliceWithInToleranceVColumn() As DataColumn
            Get
                Return Me.m_dcSpliceWithInToleranceV
            End Get
        End Property

        Public ReadOnly Property IsWeldInspectedColumn() As DataColumn
            Get
                Return Me.m_dcIsWeldInspected
            End Get
        End Property

        Public ReadOnly Property PipeExtensionIDColumn() As DataColumn
            Get
                Return Me.m_dcPipeExtensionID
            End Get
        End Property

        Public ReadOnly Property PileLengthColumn() As DataColumn
            Get
                Return Me.m_dcPileLength
            End Get
        End Property

        Public ReadOnly Property PileDiameterColumn() As DataColumn
            Get
                Return Me.m_dcPileDiameter
            End Get
        End Property

        ''' <summary>
        ''' Gives the same number as Rows.Count, which includes rows marked deleted until
        ''' AcceptChanges removes them.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at index to clsDrWelding. An index outside 0 to Count - 1 throws from the
        ''' row collection, and a row of any other type throws InvalidCastException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDBWelding.clsDrWelding
            Get
                Return CType(Me.Rows(index), clsDBWelding.clsDrWelding)
            End Get
        End Property

        Public Event WeldingRowChanging As WeldingRowChangeEventHandler

        Public Event WeldingRowChanged As WeldingRowChangeEventHandler

        Public Event WeldingRowDeleting As WeldingRowChangeEventHandler

        Public Event WeldingRowDeleted As WeldingRowChangeEventHandler

        ''' <summary>
        ''' Appends a row created for this table, typically from its NewRow. Rows.Add throws
        ''' ArgumentException if the row already belongs to this table or another one, and
        ''' constraint checks run as the row is added.
        ''' </summary>
        Public Overloads Sub AddWeldingRow(ByVal row As clsDBWelding.clsDrWelding)
            Me.Rows.Add(row)
        End Sub

    End Class

End Class
