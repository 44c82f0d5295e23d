' Reads rows of the Coating table into the typed clsDtCoating table or the clsDsCoating set, using
' a connection and optional transaction that the caller supplies. The query methods differ in
' their filter: a single CoatingID, no filter, a list of SqlParameters compared with =, or the
' same list compared with LIKE, = or IS NULL depending on each value. Each filter also has a
' variant that adds a sort. In those variants the sort text passes through CheckOrderBy before it
' is joined into the SQL, while filter values travel as command parameters. The methods are Shared
' and keep no state between calls; each query method wraps any failure other than a thread abort
' in an ApplicationException that holds the original as InnerException.
Option Explicit On
Option Strict On

Partial Friend NotInheritable Class clsDBCoating

#Region " Methods (16) "

    ''' <summary>Populates a DataTable from table "Coating".</summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidCoatingID">A Guid value containing the CoatingID to filter results on.</param>
    ''' <returns>clsDBCoating.clsDtCoating</returns>
    ''' <remarks>The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataTable( _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal [guidCoatingID] As Guid) _
            As clsDBCoating.clsDtCoating
        ' VB tests Catch clauses in order, so the ThreadAbortException clause must stay ahead of
        ' the general one. If the order were swapped, an abort would be wrapped in
        ' ApplicationException instead of being rethrown as it is.
        Try
            ' The adapter fills the typed table by matching each result column name to a column of
            ' clsDtCoating. The same column list is repeated in the other queries here, so a
            ' column added to the table must be added to each copy to reach every result.
            Dim strSQL As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating] " & _
                        "WHERE [CoatingID] = @CoatingID"
            ' The caller owns the connection and the transaction; this method never commits, rolls
            ' back or disposes either. When a transaction is pending on the connection, SqlClient
            ' requires the command to carry it, so pass the active one. Pass Nothing when there is
            ' none.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers uniqueidentifier from the Guid, so the comparison runs on
                ' the server with a typed value. A CoatingID with no matching row yields an empty
                ' table, not an exception.
                cmdToExecute.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                ' The adapter takes cmdToExecute as its SelectCommand. Fill opens a closed
                ' connection and closes it again afterwards, but an already open connection is
                ' left open, which is what a caller inside a transaction needs.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' A new typed table is created on each call, so two callers never share rows
                    ' through this method.
                    Dim dtData As clsDBCoating.clsDtCoating = New clsDBCoating.clsDtCoating()
                    'Fill the DataTable.
                    daAdapter.Fill(dtData)
                    ' Returning from inside the nested Using blocks disposes the adapter and the
                    ' command before control leaves. The rows have already been copied into
                    ' dtData, so the returned table stays usable.
                    Return dtData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' The message gets the method prefix and the table name, and ex is kept as
            ' InnerException. A caller that needs the SqlException number must look at
            ' InnerException, because the top-level type is always ApplicationException here.
            Throw New System.ApplicationException("clsDBCoating.GetDataTable: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataTable from table "Coating".</summary>
    ''' <param name="strOrderBy">A String value indicating the sort expression to apply.</param>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidCoatingID">A Guid value containing the CoatingID to filter results on.</param>
    ''' <returns>clsDBCoating.clsDtCoating</returns>
    ''' <remarks>The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal [guidCoatingID] As Guid) _
            As clsDBCoating.clsDtCoating
        ' Same query as GetDataTable, plus a caller-chosen ORDER BY. CheckOrderBy is called while
        ' strSQL is being built inside this Try, so a rejected sort expression is thrown before
        ' any command exists and comes out wrapped by the Catch below.
        Try
            ' The trailing space after @CoatingID keeps ORDER BY apart from it. For "PileNumber
            ' DESC" the text ends "WHERE [CoatingID] = @CoatingID ORDER BY PileNumber DESC". The
            ' sort only changes the result when more than one row shares the CoatingID.
            Dim strSQL As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating] " & _
                        "WHERE [CoatingID] = @CoatingID " & _
                        "ORDER BY " & CheckOrderBy(strOrderBy)
            ' Only the filter value is a parameter. The sort text is already part of strSQL, which
            ' is why it had to pass CheckOrderBy first.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameter name must match the @CoatingID placeholder in strSQL exactly, or
                ' SQL Server reports an undeclared variable, which reaches the caller wrapped.
                cmdToExecute.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                ' Opening and closing the connection works as in GetDataTable: a closed connection
                ' is opened for the Fill and closed again, and an open one is left open.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' The rows arrive in the order set by the ORDER BY clause, and the DataTable
                    ' keeps them in that order.
                    Dim dtData As clsDBCoating.clsDtCoating = New clsDBCoating.clsDtCoating()
                    'Fill the DataTable.
                    daAdapter.Fill(dtData)
                    ' The command and adapter are disposed on the way out; the filled table is
                    ' independent of them.
                    Return dtData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' A sort expression rejected by CheckOrderBy also ends up here. Its message is
            ' appended after the prefix, for example "...table "Coating": Invalid sort expression:
            ' PileNumber;".
            Throw New System.ApplicationException("clsDBCoating.GetDataTable: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSet( _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction) _
            As clsDsCoating
        ' Reads the whole Coating table without a filter, so the time and memory used grow with
        ' the number of rows. Called with just a connection and a transaction, VB picks this
        ' overload rather than the ParamArray one, because a candidate that needs no expanded
        ' ParamArray is preferred.
        Try
            ' The text ends at "[Coating]" with nothing after it, since this query has no WHERE or
            ' ORDER BY clause. With no ORDER BY, SQL Server makes no promise about row order.
            Dim strSQL As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating]"
            ' No parameters are added because the text contains no placeholders.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The adapter opens the connection for the Fill if it is closed and closes it
                ' again afterwards.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' The typed set is created empty for each call; Fill puts the rows into its
                    ' table named "Coating".
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' The adapter and command are disposed as the Using blocks exit; the DataSet
                    ' holds copies of the rows and outlives them.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' The original exception stays reachable through InnerException for callers that need
            ' the SQL error details.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="strOrderBy">A String value indicating the sort expression to apply.</param>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction) _
            As clsDsCoating
        ' Whole-table read like GetDataSet, ordered by a caller-supplied expression that must pass
        ' CheckOrderBy. An empty strOrderBy is rejected, not treated as "no sort", so callers that
        ' do not want a sort should use GetDataSet.
        Try
            ' Here "FROM [Coating] " keeps its trailing space, so the ORDER BY clause can follow
            ' directly. For "CoatingDate DESC, PileNumber" the text ends "FROM [Coating] ORDER BY
            ' CoatingDate DESC, PileNumber".
            Dim strSQL As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating] " & _
                        "ORDER BY " & CheckOrderBy(strOrderBy)
            ' The command has no parameters; its only variable part is the sort text, which was
            ' checked while strSQL was built.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The connection is opened and closed by the Fill only if it was closed when the
                ' call began.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' Rows land in the set's "Coating" table in the order the server returned
                    ' them, which the DataTable keeps.
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' Disposal of the command and adapter on return does not touch the rows
                    ' already in dsData.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' An invalid sort arrives here as an ApplicationException and is wrapped a second
            ' time, so the CheckOrderBy message is the tail of this one.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">One or more parameters to filter the results upon.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>Parameter names must match column names to be included in the filter.
    ''' The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSet( _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As clsDsCoating
        ' Builds a WHERE clause from the parameters themselves: each parameter name minus its "@"
        ' is taken as a column name and compared with = to the parameter's value, and all
        ' conditions are joined with AND. A Guid third argument binds to the Guid overload further
        ' down, not to this one, because a Guid is not a SqlParameter.
        Try
            ' Holds one condition per parameter, in the order the caller passed them.
            Dim strWhere As New System.Collections.Generic.List(Of String)
            ' An empty ParamArray skips the loop, leaves no condition and so returns every row,
            ' the same result as the two-argument overload. Passing Nothing explicitly for the
            ' array makes For Each throw, and the Catch wraps that.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name check runs before any SQL is built, so one badly named parameter stops
                ' the whole call even if the others are valid.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the caller receives it wrapped:
                    ' "clsDBCoating.GetDataSet: Error retrieving data from table "Coating":
                    ' Parameter name missing leading '@'. Parameter: LocationID".
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For "@LocationID" this adds "[LocationID] = @LocationID". The name goes into the
                ' SQL text inside brackets, so it must be a column of Coating; otherwise SQL
                ' Server rejects the query. A DBNull value gives "= NULL", which matches no row
                ' under SQL Server's default ANSI_NULLS setting, whereas GetDataSetLike turns
                ' DBNull into IS NULL.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' The base text ends at "[Coating]" without a trailing space, so each clause appended
            ' below begins with its own space.
            Dim strSql As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating]"
            ' With no conditions the WHERE keyword is left out entirely, since a bare "WHERE"
            ' would be a syntax error.
            If strWhere.Count > 0 Then
                ' Two parameters, "@LocationID" and "@PileNumber", produce " WHERE [LocationID] =
                ' @LocationID AND [PileNumber] = @PileNumber". Join here is the VB Strings.Join.
                strSql &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            ' Filter values reach the server only as typed parameters; just the names became part
            ' of the text.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' SqlParameterCollection refuses a SqlParameter that already belongs to another
                ' command's collection. Each call therefore needs parameter objects that are not
                ' already attached to a command.
                cmdToExecute.Parameters.AddRange(aspParams)
                ' Opening and closing the connection is left to Fill, as in the other query
                ' methods.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' A fresh typed set is filled for each call.
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' The rows stay in dsData after the command and adapter are disposed on
                    ' return.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' Any failure, including a bad parameter name or a column name that SQL Server does
            ' not know, reaches the caller as an ApplicationException with the cause in
            ' InnerException.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="strOrderBy">A String value indicating the sort expression to apply.</param>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">One or more parameters to filter the results upon.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>Parameter names must match column names to be included in the filter.
    ''' The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As clsDsCoating
        ' Combines the equality filter of the ParamArray GetDataSet with a checked ORDER BY. The
        ' text is built in SQL clause order: the column list, then WHERE if any parameters are
        ' given, then ORDER BY, which is always added.
        Try
            ' Collects one "[Column] = @Column" condition per parameter, as in the unsorted
            ' overload.
            Dim strWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters the loop body never runs; the query then sorts the whole table.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A parameter named without "@" is rejected here, before CheckOrderBy runs, so a
                ' bad name is reported even when the sort is also invalid.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The Catch below wraps this message, with the method prefix added in front of
                    ' it.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes the "@" so the same text serves as both the bracketed column name
                ' and the placeholder: "@PileNumber" becomes "[PileNumber] = @PileNumber".
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' The column list matches the other queries here, and the text again ends without a
            ' trailing space after "[Coating]".
            Dim strSql As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating]"
            ' WHERE is only added when at least one condition exists, so the ORDER BY below can
            ' follow either "[Coating]" or the last condition.
            If strWhere.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter to be
                ' returned.
                strSql &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            ' The ORDER BY clause must come after WHERE, which is why it is appended last. With
            ' "@LocationID" and "PileNumber DESC" the text ends "WHERE [LocationID] = @LocationID
            ' ORDER BY PileNumber DESC". An empty strOrderBy fails CheckOrderBy and throws.
            strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' The command is bound to the caller's connection and to the transaction when one is
            ' given.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' Every parameter named in the WHERE text is added here; placeholder names and
                ' parameter names match because both came from the same ParameterName.
                cmdToExecute.Parameters.AddRange(aspParams)
                ' Fill opens a closed connection and closes it again, and leaves an open one as it
                ' was.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' The new set receives the sorted rows in its "Coating" table.
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' The filled set outlives the command and adapter disposed on return.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' A rejected sort, a bad parameter name and a server error all come out of this Catch
            ' in the same wrapped form.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">One or more parameters to filter the results upon.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>Parameter names must match column names to be included in the filter.
    ''' The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSetLike( _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As clsDsCoating
        ' Builds its WHERE clause like GetDataSet, but chooses the comparison for each parameter
        ' from its value, as the comment in the loop describes. The separate name keeps it apart
        ' from the equality overload that has the same parameter list.
        Try
            ' One condition per parameter, joined with AND below, so a LIKE match on one column
            ' and an equality on another must both hold.
            Dim strWhere As New System.Collections.Generic.List(Of String)
            ' An empty ParamArray yields no condition and returns every row.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The "@" check comes before the value is inspected, so a misnamed parameter is
                ' rejected whatever its value.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, this is wrapped by the general Catch before it
                    ' reaches the caller.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' LIKE or = is chosen by the runtime type of Value, not by SqlDbType. A String
                ' value is compared with LIKE, so the caller supplies any wildcards: a value of
                ' "P1%" for "@PileNumber" matches every pile number that starts with P1, while
                ' "P1" matches only that text. Guids, dates and numbers are compared with =, and
                ' DBNull with IS NULL.
                If TypeOf spParam.Value Is String Then
                    ' LIKE also gives "_" and "[" their pattern meanings, so a String value that
                    ' contains them literally can match more rows than an equality test would.
                    ' Values without wildcards otherwise behave like "=" on the column text.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is DBNull Then
                    ' The condition does not use the placeholder, but the parameter is still added
                    ' to the command by AddRange below; only the text changes.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    ' Other values that are not strings, such as Guid, Date and numbers, use
                    ' plain equality.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' The column list matches the other queries, and the text ends at "[Coating]" with no
            ' trailing space.
            Dim strSql As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating]"
            ' With no conditions the query has no WHERE clause.
            If strWhere.Count > 0 Then
                ' "@PileNumber" set to "P%" and "@OperatorName" set to DBNull produce " WHERE
                ' [PileNumber] LIKE @PileNumber AND [OperatorName] IS NULL".
                strSql &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            ' The command runs on the caller's connection, and in the caller's transaction when
            ' one is given.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' All parameters are attached, including any DBNull ones that the IS NULL
                ' conditions do not reference.
                cmdToExecute.Parameters.AddRange(aspParams)
                ' Fill handles opening and closing a closed connection.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' A new typed set is filled for each call.
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' The rows remain in dsData after the Using blocks dispose the command and
                    ' adapter.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' Failures of any kind reach the caller as an ApplicationException with the original
            ' as InnerException.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="strOrderBy">A String value indicating the sort expression to apply.</param>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">One or more parameters to filter the results upon.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>Parameter names must match column names to be included in the filter.
    ''' The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSetLikeSort( _
            ByVal strOrderBy As String, _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As clsDsCoating
        ' Same filter rules as GetDataSetLike, followed by a caller-chosen ORDER BY that
        ' CheckOrderBy must accept. The sort is required; an empty expression throws.
        Try
            ' Conditions are collected in the order the parameters were passed and joined with
            ' AND.
            Dim strWhere As New System.Collections.Generic.List(Of String)
            ' An empty ParamArray leaves the list empty, so the whole table is returned in the
            ' requested order.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name is checked before its value decides between LIKE, IS NULL and =.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This message reaches the caller as the tail of the wrapped exception from
                    ' the Catch below.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A value of Nothing, as opposed to DBNull.Value, is neither String nor DBNull, so
                ' it falls through to the equality branch.
                If TypeOf spParam.Value Is String Then
                    ' For "@OperatorName" with "%son" this adds "[OperatorName] LIKE
                    ' @OperatorName", which matches names ending in "son".
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is DBNull Then
                    ' The parameter is still added to the command below, although this condition
                    ' does not reference it.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    ' Other values that are not strings use equality, as in GetDataSetLike.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' The base column list again ends at "[Coating]", so the WHERE and ORDER BY clauses
            ' appended below carry their own leading spaces.
            Dim strSql As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating]"
            ' WHERE is appended only when there is at least one condition.
            If strWhere.Count > 0 Then
                ' Conditions joined with AND: every parameter's test must hold for a row to be
                ' returned.
                strSql &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            ' ORDER BY follows the WHERE clause. With "@PileNumber" = "P%" and "CoatingDate DESC"
            ' the text ends "WHERE [PileNumber] LIKE @PileNumber ORDER BY CoatingDate DESC".
            strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' The transaction, when given, must belong to scConnection; the command is bound to
            ' both.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' Parameters that were turned into IS NULL conditions are attached as well, along
                ' with the rest.
                cmdToExecute.Parameters.AddRange(aspParams)
                ' Fill opens the connection only if it is closed and then closes it again.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' The sorted rows go into the set's "Coating" table.
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' The rows persist after the command and adapter are disposed on return.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' An invalid sort, a misnamed parameter or a server error each reach the caller
            ' wrapped in this ApplicationException.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Populates a DataSet from table "Coating".</summary>
    ''' <param name="scConnection">A SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="guidCoatingID">A Guid value containing the CoatingID to filter results on.</param>
    ''' <returns>clsDsCoating</returns>
    ''' <remarks>The SqlTransaction object is optional and may [Optional]. 
    ''' Use a NULL reference (Nothing in Visual Basic) if the object is not being used.
    ''' </remarks>
    Public Shared Function GetDataSet( _
            ByVal [scConnection] As SqlClient.SqlConnection, _
            ByVal [stTransaction] As SqlClient.SqlTransaction, _
            ByVal [guidCoatingID] As Guid) _
            As clsDsCoating
        ' Runs the same single-CoatingID query as GetDataTable, but returns the rows inside a
        ' clsDsCoating, in its "Coating" table, for callers that need the whole typed set.
        Try
            ' The filter is a parameter placeholder, not concatenated text, so the Guid value
            ' never becomes part of the SQL.
            Dim strSQL As String = "SELECT [CoatingID], " & _
                        "[LocationID], " & _
                        "[PileNumber], " & _
                        "[CoatingDate], " & _
                        "[UsedBristleBlaster], " & _
                        "[UsedPaintBrush], " & _
                        "[UsedPaintRoller], " & _
                        "[UsedPaintSprayer], " & _
                        "[SolventCleaning], " & _
                        "[SurfaceDefects], " & _
                        "[SolventStartTime], " & _
                        "[SolventFinishTime], " & _
                        "[SurPreStartTime], " & _
                        "[SurPreFinishTime], " & _
                        "[SurPreMethod], " & _
                        "[AbrasiveSize], " & _
                        "[SpecifiedCleanliness], " & _
                        "[ActualCleanliness], " & _
                        "[SpecifiedProfile], " & _
                        "[ActualProfile], " & _
                        "[ProfileTestingEquip], " & _
                        "[SurPreDryBulbTemp], " & _
                        "[SurPreWetBulbTemp], " & _
                        "[SurPreRelHumidity], " & _
                        "[SurPreDewPoint], " & _
                        "[SurPreTempOfSteel], " & _
                        "[CoatingProduct], " & _
                        "[ProducBatchNo], " & _
                        "[ProductExpDate], " & _
                        "[QuantityMixed], " & _
                        "[ThinnerUsed], " & _
                        "[QuantityOfThinner], " & _
                        "[MixingRatio], " & _
                        "[PaintTemp], " & _
                        "[PaintPotLife], " & _
                        "[TouchUpType], " & _
                        "[MixingFinishTime], " & _
                        "[PaintingWeatherRecTime], " & _
                        "[PaintingDryBulbTemp], " & _
                        "[PaintingWetBulbTemp], " & _
                        "[PaintingRelHumidity], " & _
                        "[PaintingDewPoint], " & _
                        "[PaintingTempOfSteel], " & _
                        "[PaintingStartTime1], " & _
                        "[PaintingFinishTime1], " & _
                        "[PaintingStartTime2], " & _
                        "[PaintingFinishTime2], " & _
                        "[SpecifiedFirmThickness], " & _
                        "[ActualFirmThickness], " & _
                        "[VisualCheck], " & _
                        "[FinalCureCompleted], " & _
                        "[CorrectiveAction], " & _
                        "[InspectionComment], " & _
                        "[OperatorSignature], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate] " & _
                        "FROM [Coating] " & _
                        "WHERE [CoatingID] = @CoatingID"
            ' The command is bound to the caller's connection and to the optional transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The Guid is sent as a uniqueidentifier parameter. If no row matches, the set's
                ' "Coating" table comes back empty and no exception is raised.
                cmdToExecute.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                ' Fill opens a closed connection and closes it afterwards; an open one stays open
                ' for further work in the same transaction.
                Using daAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' A new typed set is created for each call.
                    Dim dsData As clsDsCoating = New clsDsCoating()
                    'Fill the DataSet.
                    daAdapter.Fill(dsData, "Coating")
                    ' The filled set outlives the command and adapter that are disposed here.
                    Return dsData
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            'This type of exception cannot be handled in a try-catch block.
            Throw
        Catch ex As Exception
            ' The original error is kept as InnerException below the method prefix.
            Throw New System.ApplicationException("clsDBCoating.GetDataSet: " & _
                    "Error retrieving data from table ""Coating"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Checks that a sort expression holds only column names, each with an optional direction.</summary>
    ''' <param name="strOrderBy">A String value indicating the sort expression to check.</param>
    ''' <returns>The sort expression unchanged.</returns>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Each comma-separated part is checked on its own. Split here is the VB Strings.Split,
        ' which gives one empty part for an empty expression and an empty last part for a trailing
        ' comma; either part fails the pattern and throws.
        For Each strPart As String In Split(strOrderBy, ",")
            ' The pattern accepts an optional "[", a name that starts with a letter or underscore
            ' and continues with letters, digits or underscores, an optional "]", and then
            ' optional whitespace followed by ASC or DESC. IgnoreCase lets "desc" pass.
            ' "CoatingDate desc" passes, while "dbo.PileNumber", "LEN(PileNumber)" and "PileNumber
            ' DESC, 1" each fail on a dot, a parenthesis or a leading digit.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strPart.Trim(), _
                    "^\[?[A-Za-z_][A-Za-z0-9_]*\]?(\s+(ASC|DESC))?$", _
                    System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                ' The message quotes the whole expression, not just the failing part. Callers
                ' build their SQL inside a Try, so it reaches their caller wrapped in another
                ' ApplicationException.
                Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
        Next
        ' The original string is returned, not the trimmed parts, so its spacing and brackets go
        ' into the SQL as written. The names are not checked against the columns of Coating; an
        ' unknown name passes here and is rejected by SQL Server when the query runs.
        Return strOrderBy
    End Function

#End Region

End Class
