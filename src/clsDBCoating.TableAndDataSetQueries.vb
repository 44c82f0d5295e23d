' Reads rows of the Coating table into either a typed table (clsDtCoating) or a typed data set
' (clsDsCoating). Each query method opens its own connection from g_strConnectionString, runs one
' SELECT through a SqlDataAdapter and closes the connection before returning. The filtered
' variants build their WHERE clause from the caller's SqlParameter names: the name without '@' is
' used as the column, and the conditions are joined with AND. The sorted variants append ORDER BY
' text only after ValidateOrderBy accepts it. Every failure except ThreadAbortException comes back
' as an ApplicationException that wraps the original error.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBCoating

    ''' <summary>
    ''' Guards the ORDER BY text, which is concatenated into the SQL rather than bound as a
    ''' parameter. It returns the input unchanged only if the whole string is a comma-separated list
    ''' of terms. For example, "[PileNumber] DESC, CoatingDate" passes. "CoatingDate; x",
    ''' "LEN(PileNumber)" and "[Pile Number]" all throw, because ';', parentheses and spaces inside
    ''' brackets are not matched.
    ''' </summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' One sort term is a bare or bracketed word, optionally followed by one ".word" qualifier,
        ' then optionally ASC or DESC after whitespace. \w allows only letters, digits and
        ' underscore.
        Dim strTerm As String = "(\[\w+\]|\w+)(\.(\[\w+\]|\w+))?(\s+(ASC|DESC))?"

        ' The ^ and $ anchors force the entire string to match, not just a prefix. At least one
        ' term is required, so an empty or blank string fails just as Nothing does. IgnoreCase
        ' lets "asc" or "Desc" through.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" & strTerm & "(\s*,\s*" & strTerm & ")*\s*$", RegexOptions.IgnoreCase) Then
            ' Every caller reaches this inside its own Try, so this exception is wrapped again by
            ' the caller's generic Catch; the original is kept as its InnerException.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If

        Return strOrderBy

    End Function

    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtCoating

        ' Assigned just before Fill. Because every failure leaves through an exception, a normal
        ' return always carries a table, possibly an empty one.
        Dim dt As clsDtCoating = Nothing

        Try

            ' Collects one condition per parameter, in the order the parameters were passed.
            Dim strWhereComponents As New List(Of String)

            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spParam As SqlParameter In aspParams

                ' Each name serves as both the bound placeholder and, after stripping, the column
                ' name. A name without '@' is rejected here, before any connection is opened.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    ' Trim strips '@' from both ends of the name. The result is not checked
                    ' against the column list, so an unknown column only fails when SQL Server
                    ' runs the query, and that error is wrapped by the Catch below.
                    strWhereComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Anything that is not a String falls here, including a DBNull value, and is
                    ' compared with "=".
                    strWhereComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If strWhereComponents.Count > 0 Then
                ' The WHERE clause is added only when at least one parameter was given. Otherwise
                ' the SELECT stays unfiltered.
                strSQLSelect = strSQLSelect & " WHERE " & Join(strWhereComponents.ToArray, " AND ")
            End If

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    ' Binds the same parameter objects whose names produced the WHERE text, so
                    ' each placeholder resolves to its own value.
                    sqlCmd.Parameters.AddRange(aspParams)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        dt = New clsDtCoating
                        ' Fill adds the result rows to the typed table, matching result columns to
                        ' table columns by name.
                        sqlAdapter.Fill(dt)
                    End Using

                End Using

                ' Explicit close; the Using block would also dispose the connection if an
                ' exception skipped this line.
                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            ' A thread abort is rethrown as is, so it is not reported as a data-retrieval error.
            Throw

        Catch ex As Exception

            ' Wraps every other failure, including the '@' check above, with the Coating table
            ' named in the message and the original error as InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return dt

    End Function

    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtCoating

        Dim dt As clsDtCoating = Nothing

        Try

            Dim strWhereComponents As New List(Of String)

            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    strWhereComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If strWhereComponents.Count > 0 Then
                strSQLSelect = strSQLSelect & " WHERE " & Join(strWhereComponents.ToArray, " AND ")
            End If

            ' ORDER BY is appended after the optional WHERE because SQL requires that order.
            ' Validation runs here, before the connection opens, so a bad sort never reaches the
            ' server.
            strSQLSelect = strSQLSelect & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    sqlCmd.Parameters.AddRange(aspParams)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        dt = New clsDtCoating
                        sqlAdapter.Fill(dt)
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The message reuses the GetDataTable prefix; the specific cause is carried in
            ' ex.Message and InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns the Coating rows whose CoatingID equals the given Guid. An unmatched Guid, including
    ''' Guid.Empty, gives an empty table rather than Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal guidCoatingID As Guid) As clsDtCoating

        Dim dt As clsDtCoating = Nothing

        Try

            ' The filter is fixed here, so no caller-supplied names enter the SQL text.
            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    ' AddWithValue infers the parameter type from the Guid argument, so the
                    ' comparison is against a uniqueidentifier value.
                    sqlCmd.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        dt = New clsDtCoating
                        sqlAdapter.Fill(dt)
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Same lookup by CoatingID, with the result ordered by the validated sort text.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidCoatingID As Guid) As clsDtCoating

        Dim dt As clsDtCoating = Nothing

        Try

            ' ValidateOrderBy is evaluated while this string is built, inside the Try, so an
            ' invalid sort throws before any connection is opened.
            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    sqlCmd.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        dt = New clsDtCoating
                        sqlAdapter.Fill(dt)
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Loads every Coating row into a new typed data set with no filter or sort. The cost therefore
    ''' grows with the size of the table.
    ''' </summary>
    Public Shared Function GetDataSet() As clsDsCoating

        Dim ds As clsDsCoating = Nothing

        Try

            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        ds = New clsDsCoating
                        ' Passing "Coating" maps the result into the data set's table of that
                        ' name. The adapter uses that table if the data set already has one,
                        ' otherwise it creates one.
                        sqlAdapter.Fill(ds, "Coating")
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Data-set methods use the GetDataSet prefix in their wrapped error messages; the
            ' original error is still the InnerException.
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Loads every Coating row into a typed data set, ordered by strOrderBy once it passes
    ''' ValidateOrderBy. Nothing, an empty string or any non-matching text raises an
    ''' ApplicationException.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsCoating

        Dim ds As clsDsCoating = Nothing

        Try

            ' The ORDER BY text is validated and joined onto the SELECT before the connection
            ' opens.
            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        ds = New clsDsCoating
                        sqlAdapter.Fill(ds, "Coating")
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return ds

    End Function

    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsCoating

        Dim ds As clsDsCoating = Nothing

        Try

            Dim strWhereComponents As New List(Of String)

            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' The names are checked and turned into column conditions just as in GetDataTableLike.
            ' Any failure here is wrapped by the Catch, and no connection is opened.
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' "@LocationID" becomes "[LocationID] = @LocationID". Trim removes '@' from both
                ' ends, so the column and the placeholder stay paired.
                strWhereComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If strWhereComponents.Count > 0 Then
                strSQLSelect = strSQLSelect & " WHERE " & Join(strWhereComponents.ToArray, " AND ")
            End If

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    ' The caller's parameters supply the values for the placeholders written into
                    ' the WHERE text above.
                    sqlCmd.Parameters.AddRange(aspParams)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        ds = New clsDsCoating
                        sqlAdapter.Fill(ds, "Coating")
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        Return ds

    End Function

    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsCoating

        Dim ds As clsDsCoating = Nothing

        Try

            Dim strWhereComponents As New List(Of String)

            Dim strSQLSelect As String =
                "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Every parameter produces an equality condition here. There is no LIKE branch in
                ' this method, whatever type the value has.
                strWhereComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If strWhereComponents.Count > 0 Then
                strSQLSelect = strSQLSelect & " WHERE " & Join(strWhereComponents.ToArray, " AND ")
            End If

            ' The sort follows the WHERE clause and is validated before the connection opens. A
            ' missing or invalid strOrderBy therefore fails even when the filter parameters are
            ' valid.
            strSQLSelect = strSQLSelect & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlConn As New SqlConnection(g_strConnectionString)

                sqlConn.Open()

                Using sqlCmd As New SqlCommand(strSQLSelect, sqlConn)

                    sqlCmd.Parameters.AddRange(aspParams)

                    Using sqlAdapter As New SqlDataAdapter(sqlCmd)
                        ds = New clsDsCoating
                        ' Rows go into the data set's "Coating" table, created by the adapter if
                        ' the typed set does not already have one.
                        sqlAdapter.Fill(ds, "Coating")
                    End Using

                End Using

                sqlConn.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

        ' Reached only after a successful Fill, so the returned data set is never Nothing.
        Return ds

    End Function

End Class
