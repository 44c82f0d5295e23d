' Reads rows of the Coating table through ADO.NET, returning either one clsDrCoating row or a
' filled clsDtCoating table, and runs each command on the caller's connection and transaction.
' Every query selects the same column list and differs only in its WHERE and ORDER BY parts. The
' ParamArray methods turn each SqlParameter's name into a column test, and the "Like" variants use
' LIKE for string values. The "Sort" variants pass the caller's sort text through
' BuildCoatingOrderBy, which rebuilds it only from names in astrCoatingSortColumns. Each method
' wraps any failure other than a thread abort in an ApplicationException that keeps the original
' as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCoating
    ''' <summary>
    ''' Whitelist of column names accepted for sorting. A column added to the SELECT lists can only
    ''' be sorted on once it is also listed here. The entries also supply the spelling and casing
    ''' written into the ORDER BY text.
    ''' </summary>
    Private Shared ReadOnly astrCoatingSortColumns As String() = {"CoatingID", "LocationID", "PileNumber", "CoatingDate", "UsedBristleBlaster", "UsedPaintBrush", "UsedPaintRoller", "UsedPaintSprayer", "SolventCleaning", "SurfaceDefects", "SolventStartTime", "SolventFinishTime", "SurPreStartTime", "SurPreFinishTime", "SurPreMethod", "AbrasiveSize", "SpecifiedCleanliness", "ActualCleanliness", "SpecifiedProfile", "ActualProfile", "ProfileTestingEquip", "SurPreDryBulbTemp", "SurPreWetBulbTemp", "SurPreRelHumidity", "SurPreDewPoint", "SurPreTempOfSteel", "CoatingProduct", "ProducBatchNo", "ProductExpDate", "QuantityMixed", "ThinnerUsed", "QuantityOfThinner", "MixingRatio", "PaintTemp", "PaintPotLife", "TouchUpType", "MixingFinishTime", "PaintingWeatherRecTime", "PaintingDryBulbTemp", "PaintingWetBulbTemp", "PaintingRelHumidity", "PaintingDewPoint", "PaintingTempOfSteel", "PaintingStartTime1", "PaintingFinishTime1", "PaintingStartTime2", "PaintingFinishTime2", "SpecifiedFirmThickness", "ActualFirmThickness", "VisualCheck", "FinalCureCompleted", "CorrectiveAction", "InspectionComment", "OperatorSignature", "OperatorName", "CreatedDate", "ModifiedDate"}

    ''' <summary>
    ''' Turns a caller's comma-separated sort text into an ORDER BY clause made only of whitelisted
    ''' column names and the keywords ASC or DESC, so no other caller text reaches the SQL. Each
    ''' term is one column, optionally in square brackets, optionally followed by a direction; any
    ''' other shape throws. For example "coatingdate desc, [PileNumber]" becomes "[CoatingDate]
    ''' DESC, [PileNumber]". Nothing and "" both throw, because each yields a single empty term.
    ''' </summary>
    Private Shared Function BuildCoatingOrderBy(ByVal strOrderBy As String) As String
        Dim alsTerms As List(Of String) = New List(Of String)
        ' Nothing is treated as an empty string, which Split still returns as one empty term. A
        ' trailing comma, as in "PileNumber,", likewise leaves an empty last term, and both cases
        ' are rejected below.
        For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
            ' Splitting on spaces, tabs and line breaks with empty entries removed lets
            ' "PileNumber   DESC" or a line break between words parse the same as a single space.
            Dim astrParts As String() = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty term, and three or more, as in "PileNumber DESC X", means
            ' extra words. The message repeats the whole sort text, not just the bad term.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' Strips one pair of enclosing brackets so "[PileNumber]" matches the whitelist. A
            ' lone "[" fails EndsWith and is left unchanged, and "[]" becomes empty and is
            ' rejected by the lookup below.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length >= 2 Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' The ordinal match ignores case, so "pilenumber" is accepted. The index is kept so
            ' that the whitelist's own spelling, not the caller's, goes into the SQL.
            Dim intIndex As Integer = Array.FindIndex(astrCoatingSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If intIndex < 0 Then
                Throw New ApplicationException("Invalid sort column: " & strOrderBy)
            End If
            ' Re-bracketing the whitelisted name yields a delimited identifier built only from
            ' known text.
            Dim strItem As String = "[" & astrCoatingSortColumns(intIndex) & "]"
            If astrParts.Length = 2 Then
                ' The direction is upper-cased so "desc" or "Desc" pass and are emitted as "DESC".
                ' A term without a direction gets SQL Server's default ascending order.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ApplicationException("Invalid sort direction: " & strOrderBy)
                End If
                strItem &= " " & strDirection
            End If
            alsTerms.Add(strItem)
        Next
        ' Terms are joined in the caller's order, which sets the sort priority. The result is
        ' never empty, because empty input has already thrown.
        Return Join(alsTerms.ToArray, ", ")
    End Function

    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrCoating

        ' Assigning to the function name sets the value returned when the Using blocks end without
        ' finding a row.
        GetDataRowLike = Nothing

        Try

            Dim alsWhere As List(Of String) = New List(Of String)
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spmParam As SqlParameter In aspParams

                ' The '@' prefix is required because the same name serves both as the SQL
                ' placeholder and, once trimmed, as the column name. This exception is raised
                ' inside the Try, so the caller receives it wrapped by the catch below.
                If Not spmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                        spmParam.ParameterName)
                End If

                ' A DBNull value is not a String and takes the "=" branch. Under the default
                ' ANSI_NULLS setting, a comparison with NULL matches no row.
                If TypeOf spmParam.Value Is String Then
                    ' Trim removes '@' from both ends, so "@PileNumber" yields "[PileNumber] LIKE
                    ' @PileNumber". The caller puts any wildcards in the value, such as "P-1%"; a
                    ' value without % or _ acts close to an equality test.
                    alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " &
                        spmParam.ParameterName)
                Else
                    alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " &
                        spmParam.ParameterName)
                End If

            Next

            ' Conditions are joined with AND, so a row must satisfy every parameter. For example,
            ' @LocationID holding a Guid and @PileNumber holding a string give "WHERE [LocationID]
            ' = @LocationID AND [PileNumber] LIKE @PileNumber".
            If alsWhere.Count > 0 Then
                strSql &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scmCommand = New SqlCommand(strSql, scConnection, stTransaction)
                ' The caller's own parameter objects are added, and they supply the values for the
                ' placeholders built above. A SqlParameter can belong to only one
                ' SqlParameterCollection, so the caller should pass new parameter instances on
                ' each call.
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
                    Using dtTable As clsDtCoating = New clsDtCoating()
                        ' Fill opens the connection if it is closed and closes it again
                        ' afterwards. The command runs inside stTransaction, which must be the
                        ' connection's pending transaction when one exists.
                        sdaAdapter.Fill(dtTable)
                        ' Only the first row is returned, even when the filter matches several.
                        If dtTable.Rows.Count > 0 Then
                            Return CType(dtTable.Rows(0), clsDrCoating)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not hidden inside an
            ' ApplicationException. Every other error is wrapped below, with the original kept as
            ' InnerException.
            Throw
        Catch ex As Exception
            ' The wrapped message prefixes the original one, so a parameter that names no Coating
            ' column shows up here as the server's error text after this prefix.
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Looks up a Coating row by its CoatingID value and returns Nothing when no row has that
    ''' value. This is the fixed-filter counterpart of GetDataRowLike.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction, ByVal guidCoatingID As Guid) As clsDrCoating

        ' Sets the return value for the case where no row has this CoatingID.
        GetDataRow = Nothing

        Try

            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"

            Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                ' uniqueidentifier.
                scmCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    Using dtTable As New clsDtCoating()
                        sdaAdapter.Fill(dtTable)
                        ' If more than one row carried the same CoatingID, only the first would be
                        ' returned.
                        If dtTable.Rows.Count > 0 Then
                            Return CType(dtTable.Rows(0), clsDrCoating)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataRow: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row of Coating, with no filter and no ORDER BY, so row order is whatever the
    ''' server produces. An empty table gives an empty clsDtCoating, not Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtCoating

        Try

            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' The result table is created before Fill, so the returned object exists even
                    ' when the query yields no rows. The function name holds it until the method
                    ' returns.
                    GetDataTable = New clsDtCoating()
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Works like the unfiltered GetDataTable but orders rows by the caller's sort text, such as
    ''' "PileNumber, CoatingDate DESC". A bad or empty sort text throws inside the Try, so it
    ''' reaches the caller as an ApplicationException whose message starts with
    ''' "clsDBCoating.GetDataTable".
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtCoating

        Try

            ' BuildCoatingOrderBy runs while the SQL string is being built, so an invalid sort
            ' text fails before any command is created or the database is contacted.
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] ORDER BY " & BuildCoatingOrderBy(strOrderBy)

            Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    GetDataTableSort = New clsDtCoating()
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns all Coating rows whose columns equal the supplied parameter values, comparing every
    ''' parameter with "=", even when its value is a string. A call with no parameters binds to the
    ''' two-argument GetDataTable, because VB prefers the overload that needs no ParamArray
    ''' expansion; both run the same unfiltered query.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        Try

            Dim alsWhere As List(Of String) = New List(Of String)
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spmParam As SqlParameter In aspParams

                If Not spmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                        spmParam.ParameterName)
                End If

                ' Names map to columns as in GetDataRowLike, so "@LocationID" becomes
                ' "[LocationID] = @LocationID". Two parameters with the same name each add a
                ' condition for that column.
                alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " &
                    spmParam.ParameterName)

            Next

            If alsWhere.Count > 0 Then
                strSql &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scmCommand = New SqlCommand(strSql, scConnection, stTransaction)
                ' Parameters are attached after the SQL text is complete; their names must match
                ' the placeholders written into the WHERE clause.
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
                    GetDataTable = New clsDtCoating()
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the equality filter of the ParamArray GetDataTable with caller-chosen ordering.
    ''' Parameter names become columns exactly as in GetDataTable, and only the sort text goes
    ''' through the whitelist.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        Try

            Dim alsWhere As List(Of String) = New List(Of String)
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spmParam As SqlParameter In aspParams

                If Not spmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                        spmParam.ParameterName)
                End If

                ' Every parameter uses "=", so a string value is matched exactly here, unlike in
                ' GetDataTableLikeSort.
                alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " &
                    spmParam.ParameterName)

            Next

            If alsWhere.Count > 0 Then
                strSql &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' ORDER BY is appended after the optional WHERE because SQL requires that clause
            ' order, e.g. "... WHERE [LocationID] = @LocationID ORDER BY [PileNumber] DESC". The
            ' parameter loop runs first, so a name missing '@' is reported before any sort-text
            ' error.
            strSql &= " ORDER BY " & BuildCoatingOrderBy(strOrderBy)

            Using scmCommand = New SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
                    GetDataTableSort = New clsDtCoating()
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every Coating row matching all parameters. Like GetDataRowLike, it uses LIKE for
    ''' string values and "=" for others, but it keeps all matching rows instead of only the first.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        Try

            Dim alsWhere As List(Of String) = New List(Of String)
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spmParam As SqlParameter In aspParams

                If Not spmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                        spmParam.ParameterName)
                End If

                ' A String value such as "%rust%" for @InspectionComment becomes
                ' "[InspectionComment] LIKE @InspectionComment", which matches any comment
                ' containing that text.
                If TypeOf spmParam.Value Is String Then
                    alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " &
                        spmParam.ParameterName)
                Else
                    alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " &
                        spmParam.ParameterName)
                End If

            Next

            If alsWhere.Count > 0 Then
                strSql &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scmCommand = New SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
                    ' The table is created before Fill, so no matches give an empty table rather
                    ' than Nothing.
                    GetDataTableLike = New clsDtCoating()
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtCoating

        Try

            Dim alsWhere As List(Of String) = New List(Of String)
            Dim strSql As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spmParam As SqlParameter In aspParams

                If Not spmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                        spmParam.ParameterName)
                End If

                ' Only String values switch to LIKE. Dates, numbers and Guids are still compared
                ' with "=" even in this LIKE variant.
                If TypeOf spmParam.Value Is String Then
                    alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " &
                        spmParam.ParameterName)
                Else
                    alsWhere.Add("[" & spmParam.ParameterName.Trim(New Char() {"@"c}) & "] = " &
                        spmParam.ParameterName)
                End If

            Next

            If alsWhere.Count > 0 Then
                strSql &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' The sort clause is built after the WHERE loop, so a parameter missing '@' is
            ' reported before any sort-text error.
            strSql &= " ORDER BY " & BuildCoatingOrderBy(strOrderBy)

            Using scmCommand = New SqlCommand(strSql, scConnection, stTransaction)
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scmCommand)
                    GetDataTableLikeSort = New clsDtCoating()
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from this method, including sort-text errors, carry the same
            ' "clsDBCoating.GetDataTable" prefix as the other table queries, so the message alone
            ' does not show which query failed.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data " &
                "from table ""Coating"": " &
                ex.Message, ex)
        End Try

    End Function

End Class
