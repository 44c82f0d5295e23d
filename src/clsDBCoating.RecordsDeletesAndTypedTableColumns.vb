' Reads, deletes and inserts rows of the Coating table through ADO.NET, and defines the typed
' DataTable those reads fill. The three read methods build a SELECT and let a SqlDataAdapter fill
' a new clsDsCoating under the table name "Coating". The first read filters on the ID alone; the
' other two build their WHERE clause from the caller's SqlParameter names. Each read takes the
' caller's connection and transaction, while Delete and InsertCoating either open their own
' connection from g_strConnectionString or use the caller's. Failures are rethrown as
' ApplicationException with the method name prefixed and the original kept as InnerException,
' except ThreadAbortException, which the read and delete methods pass through unchanged.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCoating

    ''' <summary>
    ''' Returns a new dataset whose Coating table holds the row with this ID. If no row matches, the
    ''' table is empty and no error is raised.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection _
                ,ByVal stTransaction As SqlTransaction _
                ,ByVal guidCoatingID As Guid) As clsDsCoating

        Try

            ' The column list is the same in all three read methods. Fill maps result columns to
            ' the typed table's columns by name, so a column renamed here must also be renamed in
            ' clsDtCoating.
            Dim strSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"

            ' The command joins the caller's transaction. If the connection has a pending local
            ' transaction, SqlCommand requires it to be passed here.
            Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                Using daAdapter As SqlDataAdapter = New SqlDataAdapter(cmdCommand)
                    Dim dsCoating As New clsDsCoating
                    ' Fill opens a closed connection itself and closes it again afterwards. An
                    ' open connection is left open. Naming the table "Coating" directs the rows
                    ' into the typed table rather than into a new untyped one.
                    daAdapter.Fill(dsCoating, "Coating")
                    Return dsCoating
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The wrapped message starts with the method name, and ex is kept as the inner
            ' exception so the SqlException detail survives.
            Dim strMessage As String = "clsDBCoating.GetRecord: Error retrieving data from table ""Coating"": " & ex.Message
            Throw New System.ApplicationException(strMessage, ex)
        End Try

    End Function


    ''' <summary>
    ''' Filters by exact equality on every parameter supplied. Each parameter name, minus its '@',
    ''' is used as a column name. With no parameters at all there is no WHERE clause, so the whole
    ''' table is returned.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection _
                ,ByVal stTransaction As SqlTransaction _
                ,ByVal ParamArray aspParams() As SqlParameter) As clsDsCoating

        Try

            Dim asWhere As List(Of String) = New List(Of String)
            Dim spParam As SqlParameter
            Dim strSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Each parameter adds one condition. The order of conditions follows the order of the
            ' arguments.
            For Each spParam In aspParams

                ' The column name is taken from the parameter name by stripping '@', so a name
                ' without it would not match its own placeholder in the SQL. Such names are
                ' rejected before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name. For example, "@PileNumber" produces
                ' "[PileNumber] = @PileNumber".
                asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            ' Without this check an empty list would leave a dangling " WHERE ".
            If asWhere.Count > 0 Then
                ' With "@LocationID" and "@PileNumber", the clause becomes " WHERE [LocationID] =
                ' @LocationID AND [PileNumber] = @PileNumber".
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are added, not copies, so their names and
                ' values are exactly what the placeholders above refer to.
                cmdCommand.Parameters.AddRange(aspParams)

                Using daAdapter As SqlDataAdapter = New SqlDataAdapter(cmdCommand)
                    Dim dsCoating As New clsDsCoating
                    daAdapter.Fill(dsCoating, "Coating")
                    Return dsCoating
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Dim strMessage As String = "clsDBCoating.GetRecord: Error retrieving data from table ""Coating"": " & ex.Message
            Throw New System.ApplicationException(strMessage, ex)
        End Try

    End Function


    ''' <summary>
    ''' Works like the equality overload, except that parameters holding a String are matched with
    ''' LIKE. The caller supplies any wildcards in the value itself.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection _
                ,ByVal stTransaction As SqlTransaction _
                ,ByVal ParamArray aspParams() As SqlParameter) As clsDsCoating

        Try

            Dim asWhere As New List(Of String)
            Dim spParam As SqlParameter
            Dim strSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Every parameter must still carry a leading '@', for the same reason as in GetRecord.
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The operator is chosen from the runtime type of Value. A value of "P1%" for
                ' "@PileNumber" gives "[PileNumber] LIKE @PileNumber" and matches pile numbers
                ' starting with P1. A Guid or DateTime value, or a value of Nothing, is not a
                ' String and gets "=".
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' An empty parameter list again means no filter and every row returned.
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)

                Using daAdapter As SqlDataAdapter = New SqlDataAdapter(cmdCommand)
                    Dim dsCoating As New clsDsCoating
                    daAdapter.Fill(dsCoating, "Coating")
                    Return dsCoating
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The message names GetRecord even though it is raised from GetRecordLike.
            Dim strMessage As String = "clsDBCoating.GetRecord: Error retrieving data from table ""Coating"": " & ex.Message
            Throw New System.ApplicationException(strMessage, ex)
        End Try

    End Function


    ''' <summary>
    ''' Deletes the row with this ID on a connection opened and disposed here, outside any
    ''' transaction. The affected-row count is ignored, so an ID with no row deletes nothing and
    ''' raises no error.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidCoatingID As Guid)

        Try
            Dim strSQL As String = "DELETE FROM [Coating] WHERE [CoatingID] = @CoatingID"

            ' The connection string comes from the shared g_strConnectionString, so this overload
            ' cannot take part in a caller's transaction.
            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                ' ExecuteNonQuery, unlike the adapter's Fill, needs the connection already open.
                scConnection.Open()

                Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                    cmdCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBCoating.Delete: Error deleting data from table ""Coating"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the caller's connection, which must already be open. No transaction is attached, so
    ''' this overload fails if that connection has a pending local transaction; the transaction
    ''' overload below is for that case.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection _
                    ,ByVal guidCoatingID As Guid)

        Try

            Dim strSQL As String = "DELETE FROM [Coating] WHERE [CoatingID] = @CoatingID"

            Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                ' The connection is not closed here; its lifetime stays with the caller.
                cmdCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBCoating.Delete: Error deleting data from table ""Coating"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes inside the caller's transaction. Commit or rollback is left to the caller, so the
    ''' row stays visible to other sessions' committed reads until then.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection _
                ,ByVal stTransaction As SqlTransaction _
                ,ByVal guidCoatingID As Guid)

        Try

            Dim strSQL As String = "DELETE FROM [Coating] WHERE [CoatingID] = @CoatingID"

            ' Binding stTransaction lets this delete commit or roll back together with the
            ' caller's other commands.
            Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                cmdCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBCoating.Delete: Error deleting data from table ""Coating"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new Coating row filling only the ID, location, pile, date, tool flags, solvent
    ''' fields and CreatedDate. All other columns are left out of the INSERT. Returns the ID
    ''' generated here so the caller can read the row back with GetRecord.
    ''' </summary>
    Public Shared Function InsertCoating(ByVal guidLocationID As Guid? _
                    ,ByVal strPileNumber As String _
                    ,ByVal dtCoatingDate As DateTime? _
                    ,ByVal blnUsedBristleBlaster As Boolean? _
                    ,ByVal blnUsedPaintBrush As Boolean? _
                    ,ByVal blnUsedPaintRoller As Boolean? _
                    ,ByVal blnUsedPaintSprayer As Boolean? _
                    ,ByVal strSolventCleaning As String _
                    ,ByVal strSurfaceDefects As String _
                    ,ByVal dtSolventStartTime As DateTime? _
                    ,ByVal dtSolventFinishTime As DateTime? _
                    ,ByVal dtCreatedDate As DateTime?) As Guid

        Try

            ' The thirteen columns and thirteen placeholders are listed in the same order. Each
            ' placeholder gets exactly one parameter added below.
            Dim strSQL As String = "INSERT INTO [Coating] ([CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [CreatedDate]) VALUES (@CoatingID, @LocationID, @PileNumber, @CoatingDate, @UsedBristleBlaster, @UsedPaintBrush, @UsedPaintRoller, @UsedPaintSprayer, @SolventCleaning, @SurfaceDefects, @SolventStartTime, @SolventFinishTime, @CreatedDate)"
            ' The key is generated on the client before the INSERT, so it is known without reading
            ' anything back from the server.
            Dim guidCoatingID As Guid = Guid.NewGuid()

            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
                    ' Each parameter is given an explicit SqlDbType, so a DBNull value still has a
                    ' defined SQL type.
                    cmdCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                    ' Every nullable argument follows the same rule: Nothing, or no value, is sent
                    ' as DBNull and stored as NULL. Otherwise the unwrapped value is sent. For
                    ' example, dtCoatingDate = Nothing writes NULL into CoatingDate.
                    If Not guidLocationID.HasValue Then
                        cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID.Value
                    End If
                    ' Strings are tested with Is Nothing, so an empty string "" is stored as an
                    ' empty string rather than NULL.
                    If strPileNumber Is Nothing Then
                        cmdCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' NVarChar is given no size, so the parameter size follows the length of
                        ' the value passed.
                        cmdCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If Not dtCoatingDate.HasValue Then
                        cmdCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate.Value
                    End If
                    If Not blnUsedBristleBlaster.HasValue Then
                        cmdCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster.Value
                    End If
                    If Not blnUsedPaintBrush.HasValue Then
                        cmdCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush.Value
                    End If
                    If Not blnUsedPaintRoller.HasValue Then
                        cmdCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller.Value
                    End If
                    If Not blnUsedPaintSprayer.HasValue Then
                        cmdCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer.Value
                    End If
                    If strSolventCleaning Is Nothing Then
                        cmdCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                    End If
                    If strSurfaceDefects Is Nothing Then
                        cmdCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                    End If
                    If Not dtSolventStartTime.HasValue Then
                        cmdCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime.Value
                    End If
                    If Not dtSolventFinishTime.HasValue Then
                        cmdCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime.Value
                    End If
                    ' CreatedDate is not filled in automatically here. Passing Nothing stores NULL
                    ' unless the database supplies a value.
                    If Not dtCreatedDate.HasValue Then
                        cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate.Value
                    End If

                    ' The returned row count is not checked. Any server error surfaces as an
                    ' exception and reaches the Catch below.
                    cmdCommand.ExecuteNonQuery()

                End Using
                scConnection.Close()
            End Using

            ' Reached only after ExecuteNonQuery has returned, so a returned ID always refers to
            ' an attempted insert that raised no error.
            Return guidCoatingID

        Catch ex As System.Exception
            ' This handler has no separate ThreadAbortException clause, so every exception here,
            ' including a failure to open the connection, is wrapped under the label "Insert".
            Throw New System.ApplicationException("clsDBCoating.Insert: Error inserting record to table ""Coating"": " & ex.Message, ex)
        End Try

    End Function

    Partial Friend Class clsDtCoating
        Inherits Global.System.Data.TypedTableBase(Of clsDrCoating)

        ''' <summary>
        ''' Each field holds one column of the typed table and is handed out unchanged by its
        ''' matching Column property below. A field that has not been assigned is Nothing, and so is
        ''' what its property returns.
        ''' </summary>
        Private m_dcCoatingID As DataColumn
        Private m_dcLocationID As DataColumn
        Private m_dcPileNumber As DataColumn
        Private m_dcCoatingDate As DataColumn
        Private m_dcUsedBristleBlaster As DataColumn
        Private m_dcUsedPaintBrush As DataColumn
        Private m_dcUsedPaintRoller As DataColumn
        Private m_dcUsedPaintSprayer As DataColumn
        Private m_dcSolventCleaning As DataColumn
        Private m_dcSurfaceDefects As DataColumn
        Private m_dcSolventStartTime As DataColumn
        Private m_dcSolventFinishTime As DataColumn
        Private m_dcSurPreStartTime As DataColumn
        Private m_dcSurPreFinishTime As DataColumn
        Private m_dcSurPreMethod As DataColumn
        Private m_dcAbrasiveSize As DataColumn
        Private m_dcSpecifiedCleanliness As DataColumn
        Private m_dcActualCleanliness As DataColumn
        Private m_dcSpecifiedProfile As DataColumn
        Private m_dcActualProfile As DataColumn
        Private m_dcProfileTestingEquip As DataColumn
        Private m_dcSurPreDryBulbTemp As DataColumn
        Private m_dcSurPreWetBulbTemp As DataColumn
        Private m_dcSurPreRelHumidity As DataColumn
        Private m_dcSurPreDewPoint As DataColumn
        Private m_dcSurPreTempOfSteel As DataColumn
        Private m_dcCoatingProduct As DataColumn
        ''' <summary>
        ''' Named after the column [ProducBatchNo] in the SELECT lists above, so the column name and
        ''' this field must be renamed together.
        ''' </summary>
        Private m_dcProducBatchNo As DataColumn
        Private m_dcProductExpDate As DataColumn
        Private m_dcQuantityMixed As DataColumn
        Private m_dcThinnerUsed As DataColumn
        Private m_dcQuantityOfThinner As DataColumn
        Private m_dcMixingRatio As DataColumn
        Private m_dcPaintTemp As DataColumn
        Private m_dcPaintPotLife As DataColumn
        Private m_dcTouchUpType As DataColumn
        Private m_dcMixingFinishTime As DataColumn
        Private m_dcPaintingWeatherRecTime As DataColumn
        Private m_dcPaintingDryBulbTemp As DataColumn
        Private m_dcPaintingWetBulbTemp As DataColumn
        Private m_dcPaintingRelHumidity As DataColumn
        Private m_dcPaintingDewPoint As DataColumn
        Private m_dcPaintingTempOfSteel As DataColumn
        Private m_dcPaintingStartTime1 As DataColumn
        Private m_dcPaintingFinishTime1 As DataColumn
        Private m_dcPaintingStartTime2 As DataColumn
        Private m_dcPaintingFinishTime2 As DataColumn
        ''' <summary>
        ''' Named after the column [SpecifiedFirmThickness] in the SELECT lists above, as is the
        ''' next field after [ActualFirmThickness].
        ''' </summary>
        Private m_dcSpecifiedFirmThickness As DataColumn
        Private m_dcActualFirmThickness As DataColumn
        Private m_dcVisualCheck As DataColumn
        Private m_dcFinalCureCompleted As DataColumn
        Private m_dcCorrectiveAction As DataColumn
        Private m_dcInspectionComment As DataColumn
        Private m_dcOperatorSignature As DataColumn
        Private m_dcOperatorName As DataColumn
        ''' <summary>
        ''' CreatedDate and ModifiedDate are read back by every SELECT. InsertCoating writes only
        ''' CreatedDate.
        ''' </summary>
        Private m_dcCreatedDate As DataColumn
        Private m_dcModifiedDate As DataColumn

        ''' <summary>
        ''' Declared with the delegate type CoatingRowChangeEventHandler, which sets the handler
        ''' signature. Handlers are attached through this event.
        ''' </summary>
        Public Event CoatingRowChanged As CoatingRowChangeEventHandler

        ''' <summary>
        ''' The table name is set to "Coating", the same name the read methods pass to Fill, so
        ''' adapter rows land in this table. BeginInit and EndInit bracket InitClass so that its
        ''' setup is applied as one initialization.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Coating"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies settings from an existing DataTable. CaseSensitive, Locale and Namespace are
        ''' copied only where the source differs from its DataSet; otherwise they remain inherited.
        ''' Prefix and MinimumCapacity are always copied. The source table must belong to a DataSet,
        ''' because table.DataSet is read directly. Columns are not created by this constructor.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through ToString, that is by culture name, rather than by
            ' object reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Used during deserialization. The base constructor restores the table from info, then
        ''' InitVars runs on the restored table.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Each Column property returns the DataColumn held in its field. Callers can then read or
        ''' write row values by column object rather than by name string.
        ''' </summary>
        Public ReadOnly Property CoatingIDColumn() As DataColumn
            Get
                Return Me.m_dcCoatingID
            End Get
        End Property

        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.m_dcLocationID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return Me.m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property CoatingDateColumn() As DataColumn
            Get
                Return Me.m_dcCoatingDate
            End Get
        End Property

        Public ReadOnly Property UsedBristleBlasterColumn() As DataColumn
            Get
                Return Me.m_dcUsedBristleBlaster
            End Get
        End Property

        Public ReadOnly Property UsedPaintBrushColumn() As DataColumn
            Get
                Return Me.m_dcUsedPaintBrush
            End Get
        End Property

        Public ReadOnly Property UsedPaintRollerColumn() As DataColumn
            Get
                Return Me.m_dcUsedPaintRoller
            End Get
        End Property

        Public ReadOnly Property UsedPaintSprayerColumn() As DataColumn
            Get
                Return Me.m_dcUsedPaintSprayer
            End Get
        End Property

        Public ReadOnly Property SolventCleaningColumn() As DataColumn
            Get
                Return Me.m_dcSolventCleaning
            End Get
        End Property

        Public ReadOnly Property SurfaceDefectsColumn() As DataColumn
            Get
                Return Me.m_dcSurfaceDefects
            End Get
        End Property

        Public ReadOnly Property SolventStartTimeColumn() As DataColumn
            Get
                Return Me.m_dcSolventStartTime
            End Get
        End Property

        Public ReadOnly Property SolventFinishTimeColumn() As DataColumn
            Get
                Return Me.m_dcSolventFinishTime
            End Get
        End Property

        Public ReadOnly Property SurPreStartTimeColumn() As DataColumn
            Get
                Return Me.m_dcSurPreStartTime
            End Get
        End Property

        Public ReadOnly Property SurPreFinishTimeColumn() As DataColumn
            Get
                Return Me.m_dcSurPreFinishTime
            End Get
        End Property

        Public ReadOnly Property SurPreMethodColumn() As DataColumn
            Get
                Return Me.m_dcSurPreMethod
            End Get
        End Property

        Public ReadOnly Property AbrasiveSizeColumn() As DataColumn
            Get
                Return Me.m_dcAbrasiveSize
            End Get
        End Property

        Public ReadOnly Property SpecifiedCleanlinessColumn() As DataColumn
            Get
                Return Me.m_dcSpecifiedCleanliness
            End Get
        End Property

        Public ReadOnly Property ActualCleanlinessColumn() As DataColumn
            Get
                Return Me.m_dcActualCleanliness
            End Get
        End Property

        Public ReadOnly Property SpecifiedProfileColumn() As DataColumn
            Get
                Return Me.m_dcSpecifiedProfile
            End Get
        End Property

        Public ReadOnly Property ActualProfileColumn() As DataColumn
            Get
                Return Me.m_dcActualProfile
            End Get
        End Property

        Public ReadOnly Property ProfileTestingEquipColumn() As DataColumn
            Get
                Return Me.m_dcProfileTestingEquip
            End Get
        End Property

        Public ReadOnly Property SurPreDryBulbTempColumn() As DataColumn
            Get
                Return Me.m_dcSurPreDryBulbTemp
            End Get
        End Property

        Public ReadOnly Property SurPreWetBulbTempColumn() As DataColumn
            Get
                Return Me.m_dcSurPreWetBulbTemp
            End Get
        End Property

        Public ReadOnly Property SurPreRelHumidityColumn() As DataColumn
            Get
                Return Me.m_dcSurPreRelHumidity
            End Get
        End Property

        Public ReadOnly Property SurPreDewPointColumn() As DataColumn
            Get
                Return Me.m_dcSurPreDewPoint
            End Get
        End Property

        Public ReadOnly Property SurPreTempOfSteelColumn() As DataColumn
            Get
                Return Me.m_dcSurPreTempOfSteel
            End Get
        End Property

        Public ReadOnly Property CoatingProductColumn() As DataColumn
            Get
                Return Me.m_dcCoatingProduct
            End Get
        End Property

        ''' <summary>
        ''' Keeps the column's spelling ProducBatchNo, which is the name Fill uses to map the
        ''' [ProducBatchNo] column.
        ''' </summary>
        Public ReadOnly Property ProducBatchNoColumn() As DataColumn
            Get
                Return Me.m_dcProducBatchNo
            End Get
        End Property

        Public ReadOnly Property ProductExpDateColumn() As DataColumn
            Get
                Return Me.m_dcProductExpDate
            End Get
        End Property

        Public ReadOnly Property QuantityMixedColumn() As DataColumn
            Get
                Return Me.m_dcQuantityMixed
            End Get
        End Property

        ''' <summary>
        ''' ThinnerUsed is filled from [ThinnerUsed] in the SELECT lists above. It is not among the
        ''' columns InsertCoating writes.
        ''' </summary>
        Public ReadOnly Property ThinnerUsedColumn() As DataColumn
            Get
                Return Me.m_dcThinnerUsed
            End Get
        End Property

    End Class

End Class
