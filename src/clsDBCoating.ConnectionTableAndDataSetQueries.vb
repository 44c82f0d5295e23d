' Reads rows of the Coating table into typed containers: clsDtCoating for the GetDataTable family
' and clsDsCoating for the GetDataSet family. Every query selects the same fixed column list, and
' the methods differ only in how they filter and sort. They filter by a single CoatingID or by
' caller-supplied SqlParameters, where each parameter name without its leading @ becomes a column
' name. The conditions are joined with AND, and the Like variants match string values with LIKE.
' Any sort text must pass CheckedCoatingOrderBy before it is appended as ORDER BY. The caller owns
' the connection; each method disposes its own command and adapter and rethrows any failure except
' a thread abort as an ApplicationException that keeps the original as its inner exception.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
#End Region

Partial Friend NotInheritable Class clsDBCoating

#Region "Methods"

    ''' -----------------------------------------------------------------------
    ''' <summary>Checks that a sort clause only holds column names, each
    '''     optionally followed by ASC or DESC, separated by commas.</summary>
    ''' -----------------------------------------------------------------------
    Private Shared Function CheckedCoatingOrderBy(ByVal strOrderBy As String) As String

        ' One sort item is a column reference, bare (\w+) or bracketed ([\w+]), optionally
        ' followed by more dotted parts, then optionally ASC or DESC, with whitespace allowed
        ' around it. For example, "CoatingDate", " [PileNumber] DESC " and
        ' "[Coating].[CoatingDate] asc" each match one item. A bracketed name containing a space,
        ' such as "[Pile Number]", does not match, because \w excludes spaces.
        Const cstrItem As String = "\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))*(\s+(ASC|DESC))?\s*"

        ' The ^ and $ anchors make the whole string consist of items separated by commas, so any
        ' other character rejects it. Nothing is rejected, and so is an empty string, because each
        ' item needs at least one word character. IgnoreCase lets lowercase asc or desc through.
        ' For example, "PileNumber DESC, CoatingDate" passes, but "PileNumber, 1+1" fails on the
        ' '+'.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^" & cstrItem & "(," & cstrItem & ")*$", RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If

        ' The text is returned unchanged, so callers paste exactly the string that was checked,
        ' including its original spacing and case.
        Return strOrderBy

    End Function ' CheckedCoatingOrderBy

#Region "GetDataTable Methods"

    ''' <summary>
    ''' Returns the Coating rows matching every given parameter, in the given sort order, as a
    ''' clsDtCoating. A String parameter value is matched with LIKE and any other value with
    ''' equality. With no parameters, every row is returned in the given order.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal ParamArray aspParams As SqlParameter()) _
        As clsDtCoating


        Try

            ' Collects one SQL condition per parameter. The conditions are later joined with AND
            ' in the order the parameters were passed.
            Dim lstrWheres As New Generic.List(Of String)
            Const cstrSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Dim strSQL As String = cstrSQL

            For Each prmParam As SqlParameter In aspParams
                ' The column name is derived by stripping the @ from the parameter name, so a name
                ' without it is refused before any SQL is built. The resulting exception is caught
                ' below and rethrown as an ApplicationException with the GetDataTable prefix.
                If prmParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If
                If TypeOf prmParam.Value Is String Then
                    ' For example, a parameter "@OperatorName" with the String value "Sm%"
                    ' produces "[OperatorName] LIKE @OperatorName". Wildcards come only from the
                    ' value the caller supplies; without any, LIKE compares like plain text
                    ' equality. Trim removes @ from both ends of the name, not only the start.
                    lstrWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " & prmParam.ParameterName)
                Else
                    ' Values that are not String, including DBNull.Value and Guid, fall to
                    ' equality. For example, "@LocationID" produces "[LocationID] = @LocationID".
                    lstrWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
                End If
            Next prmParam

            If lstrWheres.Count > 0 Then
                ' For example, two parameters @PileNumber and @OperatorName give " WHERE
                ' [PileNumber] = @PileNumber AND [OperatorName] LIKE @OperatorName". With no
                ' parameters, no WHERE is added and the whole table is read.
                strSQL &= " WHERE " & Join(lstrWheres.ToArray, " AND ")
            End If

            ' The ORDER BY is always appended after any WHERE, so a sort string is required here.
            ' Nothing, empty or malformed text throws before the command is created, and the catch
            ' below wraps that error like a database failure.
            strSQL &= " ORDER BY " & CheckedCoatingOrderBy(strOrderBy)

            Using clsCommand As New SqlCommand(strSQL, scConnection)

                ' The same parameter objects are bound to the placeholders built above, so each
                ' name must match exactly. A SqlParameter already held by another command's
                ' collection is rejected by ADO.NET, so callers need fresh parameter objects for
                ' each call.
                clsCommand.Parameters.AddRange(aspParams)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    ' The adapter creates the table's columns and rows on Fill. A query with no
                    ' matches still returns an empty table rather than Nothing.
                    Dim clsReturnValue As New clsDtCoating()

                    ' Open the data connection and fills the Data Table with a record set.
                    clsDataAdapter.Fill(clsReturnValue)

                    Return clsReturnValue

                End Using  ' clsDataAdapter

            End Using   ' clsCommand

        Catch tae As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than wrapped, so the general handler
            ' below never turns it into an ApplicationException.
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.
            ' Throw error back to caller.

            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataTableLikeSort

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataTable, retrieves a record from the table to which it
    '''     belongs based on the primary key(s) given and returns it
    '''     as a typed data table.</summary>
    ''' <returns>A typed data table of clsDBCoating.clsDtCoating.</returns>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataTable( _
            ByVal scConnection As SqlConnection, _
            ByVal guidCoatingID As Guid) _
        As clsDtCoating


        Try

            ' The query filters on the single @CoatingID condition. When no row carries that id,
            ' the returned table is empty.
            Const cstrSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID"


            Using clsCommand As New SqlCommand(cstrSQL, scConnection)

                ' AddWithValue infers the parameter type from the Guid value. The placeholder name
                ' must match the "@CoatingID" in the SQL text above.
                clsCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    Dim clsReturnValue As New clsDtCoating()

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue)

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using  ' clsCommand

        Catch tae As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, as in the other methods.
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.

            ' The message names the method and table and appends the inner message. The original
            ' exception is kept as InnerException so its stack and SQL error details remain
            ' available.
            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataTable

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataTableSort, retrieves a record from the table to which it
    '''     belongs based on the primary key(s) given and returns it
    '''     as a typed data table.</summary>
    ''' <returns>A typed data table of clsDBCoating.clsDtCoating.</returns>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal guidCoatingID As Guid) _
        As clsDtCoating


        Try

            ' Same query as GetDataTable with an ORDER BY added. The sort text is checked while
            ' this string is built, so an invalid sort throws before any command exists or the
            ' database is touched.
            Dim strSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] WHERE [CoatingID] = @CoatingID ORDER BY " & CheckedCoatingOrderBy(strOrderBy)

            Using clsCommand As New SqlCommand(strSQL, scConnection)

                ' This binds the only placeholder in the text; no caller-supplied parameters are
                ' involved.
                clsCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    Dim clsReturnValue As New clsDtCoating()

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue)

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using  ' clsCommand

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.

            Throw New ApplicationException("clsDBCoating.GetDataTable: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataTableSort

#End Region 'GetDataTable Methods

#Region "GetDataSet Methods"

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataSet, retrieves all records from the table
    '''     and returns them as a strongly typed dataset.</summary>
    ''' <returns>A typed data set of clsDsCoating.</returns>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection) _
    As clsDsCoating

        Try

            ' No WHERE clause, so every row of Coating is read.
            Const cstrSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Using clsCommand As New SqlCommand(cstrSQL, scConnection)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    ' Fill is given the name "Coating", which selects the dataset table that
                    ' receives the rows.
                    Dim clsReturnValue As New clsDsCoating

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue, "Coating")

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using  ' clsCommand

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.

            ' Every failure, including one inside Fill, reaches the caller as an
            ' ApplicationException with the GetDataSet prefix.
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataSet

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataSetSort, retrieves all records from the table
    '''     in the given order and returns them as a strongly typed dataset.</summary>
    ''' <returns>A typed data set of clsDsCoating.</returns>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection) _
        As clsDsCoating

        Try

            ' Same as GetDataSet with an ORDER BY added. The sort text is validated here, before
            ' the command is created.
            Dim strSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating] ORDER BY " & CheckedCoatingOrderBy(strOrderBy)

            Using clsCommand As New SqlCommand(strSQL, scConnection)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    Dim clsReturnValue As New clsDsCoating

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue, "Coating")

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using  ' clsCommand

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.

            ' This sort overload reports errors under the GetDataSet prefix as well.
            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataSetSort

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataSet, retrieves a record from the parent table based on 
    '''     the where clauses passed in and returns a strongly 
    '''     typed dataset.
    ''' </summary>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) _
    As clsDsCoating

        ' Unlike GetDataSetLike, this overload matches every parameter with equality whatever its
        ' value type.
        Try

            Dim lstrWheres As New Generic.List(Of String)
            Const cstrSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Dim strSQL As String = cstrSQL

            For Each prmParam As SqlParameter In aspParams
                If prmParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If
                ' String values also use "=", so "Sm%" matches only the literal text and is not
                ' treated as a pattern. For example, "@PileNumber" produces "[PileNumber] =
                ' @PileNumber".
                lstrWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
            Next prmParam

            If lstrWheres.Count > 0 Then
                ' With no parameters, the query reads every row.
                strSQL &= " WHERE " & Join(lstrWheres.ToArray, " AND ")
            End If

            Using clsCommand As New SqlCommand(strSQL, scConnection)

                ' The parameters are attached only after the SQL text is complete. Their names
                ' must match the placeholders generated in the loop above.
                clsCommand.Parameters.AddRange(aspParams)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    Dim clsReturnValue As New clsDsCoating()

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue, "Coating")

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using   ' clsCommand

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.
            ' Throw error back to caller.

            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataSet 

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataSetSort, retrieves a record from the parent table based on 
    '''     the where clauses passed in and returns a strongly 
    '''     typed dataset.
    ''' </summary>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) _
    As clsDsCoating

        ' Combines the equality filtering of the GetDataSet overload above with a required,
        ' validated ORDER BY.
        Try

            Dim lstrWheres As New Generic.List(Of String)
            Const cstrSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Dim strSQL As String = cstrSQL

            For Each prmParam As SqlParameter In aspParams
                If prmParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If
                ' Equality is used for every value type here; only the Like methods switch to LIKE
                ' for strings.
                lstrWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
            Next prmParam

            If lstrWheres.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWheres.ToArray, " AND ")
            End If

            ' The sort is appended after the optional WHERE and checked first. Nothing or empty
            ' text throws, so callers without a sort should use the GetDataSet overload instead.
            strSQL &= " ORDER BY " & CheckedCoatingOrderBy(strOrderBy)

            Using clsCommand As New SqlCommand(strSQL, scConnection)

                ' A parameter object cannot be shared with another command's collection, so each
                ' call needs its own instances.
                clsCommand.Parameters.AddRange(aspParams)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    Dim clsReturnValue As New clsDsCoating()

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue, "Coating")

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using   ' clsCommand

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.
            ' Throw error back to caller.

            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataSetSort 

    ''' -----------------------------------------------------------------------
    ''' <summary>GetDataSetLike, retrieves a record from the parent table based on 
    '''     the where clauses passed in and returns a strongly 
    '''     typed dataset.
    ''' </summary>
    ''' -----------------------------------------------------------------------
    Public Shared Function GetDataSetLike( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams As SqlParameter()) _
    As clsDsCoating

        ' Like GetDataSet with parameters, except that String values are matched with LIKE, and no
        ' ORDER BY is added, so row order is whatever the server returns.
        Try

            Dim lstrWheres As New Generic.List(Of String)
            Const cstrSQL As String = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            Dim strSQL As String = cstrSQL

            For Each prmParam As SqlParameter In aspParams
                If prmParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If
                ' The value's runtime type picks the operator. A string such as "%Roller%" becomes
                ' a pattern match, while numbers, dates, Guids and DBNull.Value use "=".
                If TypeOf prmParam.Value Is String Then
                    lstrWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " & prmParam.ParameterName)
                Else
                    lstrWheres.Add("[" & prmParam.ParameterName.Trim("@"c) & "] = " & prmParam.ParameterName)
                End If
            Next prmParam

            If lstrWheres.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter. No
                ' parameters means every row is returned.
                strSQL &= " WHERE " & Join(lstrWheres.ToArray, " AND ")
            End If

            Using clsCommand As New SqlCommand(strSQL, scConnection)

                clsCommand.Parameters.AddRange(aspParams)

                Using clsDataAdapter As New SqlDataAdapter(clsCommand)

                    Dim clsReturnValue As New clsDsCoating()

                    ' Open the data connection and fills the Data Set with a record set.
                    clsDataAdapter.Fill(clsReturnValue, "Coating")

                    Return clsReturnValue

                End Using ' clsDataAdapter

            End Using   ' clsCommand

        Catch tae As Threading.ThreadAbortException
            ' A thread abort is rethrown as is; every other error is wrapped below with the
            ' GetDataSet prefix.
            Throw

        Catch ex As Exception ' Trap, handle and report runtime error.
            ' Throw error back to caller.

            Throw New ApplicationException("clsDBCoating.GetDataSet: Error retrieving data from table ""Coating"": " & ex.Message, ex)

        End Try

    End Function ' GetDataSetLike 

#End Region 'GetDataSet Methods

#End Region ' Methods

End Class ' clsDBCoating
