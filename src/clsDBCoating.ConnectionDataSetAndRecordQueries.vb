Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBCoating

#Region " Methods "

#Region " GetDataSet - Order By "

    ' *********************************************************************************
    '  GetDataSetLikeSort
    ' ---------------------------------------------------------------------------------
    '''	<summary>
	'''	Returns a populated <see cref="clsDsCoating"> object containing all records 
    '''	from the table that satisfy the supplied parameters.	
    '''	</summary>
    '''	<param name="strOrderBy">
    '''	SQL ORDER BY clause	
    '''	</param>
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="aspParams">
    '''	Optional list of SqlParameter objects to match in the WHERE clause of the 
    '''	form [Column] = [Parameter Name].	All parameter names must match the column 
    '''	names and start with the "@" symbol.
    '''	</param>
    Public Shared Function GetDataSetLikeSort( _
                      ByVal strOrderBy As String, _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                      As clsDsCoating
        ' Filters and sorts in one query. Each parameter becomes its own condition, and all
        ' conditions are joined with AND. The clause for "@LocationID" (a Guid) plus "@PileNumber"
        ' = "12%" is "WHERE [LocationID] = @LocationID AND [PileNumber] LIKE @PileNumber",
        ' followed by " ORDER BY " and the checked sort text.
        Try
            'Build SQL statement shared by all calls, then add the WHERE and ORDER BY 
            ' clauses, as relevant
            Dim aclsConditions As New List(Of String)()
            ' This column list is repeated word for word in every method of this class, so a
            ' column change has to be made in each copy. Fill maps result columns to the table by
            ' name, and a name the table does not already hold is added as a new column.
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating]"

            ' An empty ParamArray adds no conditions, so the query returns every row of the table,
            ' still sorted.
            For Each spParam As SqlParameter In aspParams
                ' The parameter name is pasted into the SQL text as both the column name and the
                ' placeholder, so it must equal a real column name with a leading "@". The
                ' exception thrown here is raised inside the Try, so callers get it wrapped in the
                ' "Error retrieving data" exception, with this one as InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' Only a value that is a String switches to LIKE, so the caller has to put any %
                ' or _ wildcards into the value. "12" matches only "12", while "12%" also matches
                ' "120". Nothing, DBNull and every other type fall through to "=".
                If TypeOf spParam.Value Is String Then
                    ' "LIKE" matching on string fields
                    aclsConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                            "] LIKE " & spParam.ParameterName)
                Else
                    ' "=" matching on anything except string fields (including null)
                    aclsConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                            "] = " & spParam.ParameterName)
                End If
            Next
            ' WHERE is added only when at least one condition exists, because a bare " WHERE "
            ' would be invalid SQL.
            If aclsConditions.Count > 0 Then
                strSql &= " WHERE " & String.Join(" AND ", aclsConditions.ToArray())
            End If
            ' ORDER BY has to follow WHERE in SQL, so the sort is appended last and is added even
            ' when there is no WHERE clause. ValidateOptionalOrderBy runs inside the Try, so a rejected
            ' sort reaches the caller wrapped like any other error.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & ValidateOptionalOrderBy(strOrderBy)        'Create the sort string to sort the DataTable
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' A SqlParameter can belong to only one SqlParameterCollection at a time, so
                ' callers must pass new parameter objects on each call rather than reusing ones
                ' from an earlier command.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New clsDsCoating()
                    ' Fill opens the connection if it is closed and closes it again afterwards,
                    ' and leaves an open connection open. The name "Coating" routes the rows into
                    ' the dataset's table of that name; under any other name Fill would create a
                    ' separate table.
                    sdaAdapter.Fill(GetDataSetLikeSort, "Coating")
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            ' This catch must stay above the general Exception catch, because catch clauses are
            ' tested in order and the general one would otherwise wrap the abort.
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetDataSet: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
    End Function

#End Region
#Region " GetDataSet - Where "

    ' *********************************************************************************
    '  GetDataSet
    ' ---------------------------------------------------------------------------------
    '''	<overloads>Returns a populated <see cref="clsDsCoating"> object containing
    ''' records from the table that satisfy the supplied parameters.</overloads>	
    ''' 	
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="guidCoatingID">
    '''	Coating ID	
    '''	</param>
    Public Shared Function GetDataSet( _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal guidCoatingID As Guid) _
                      As clsDsCoating
        ' ---------------------------------------------------------------------------------
        Try
            ' Looks up a single record by its ID. If no row matches, the dataset comes back with
            ' an empty Coating table and no exception is raised.
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating] " & _
                    "WHERE [CoatingID] = @CoatingID" & _
                    ""
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' AddWithValue infers SqlDbType.UniqueIdentifier from the Guid, so the ID is
                ' compared as a uniqueidentifier rather than as text.
                scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New clsDsCoating()
                    sdaAdapter.Fill(GetDataSet, "Coating")
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetDataSet: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
        ' ---------------------------------------------------------------------------------
    End Function

#End Region
#Region " GetDataSet - Where - Order By "

    ' *********************************************************************************
    '  GetDataSet sorted
    ' ---------------------------------------------------------------------------------
    '''	<overloads>Returns a populated <see cref="clsDsCoating"> object containing
    ''' records from the table that satisfy the supplied parameters (sorted by 
    ''' strOrderBy).</overloads>	
    ''' 	
    '''	<param name="strOrderBy">
    '''	SQL ORDER BY clause	
    '''	</param>
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="guidCoatingID">
    '''	Coating ID	
    '''	</param>
    Public Shared Function GetDataSetSort( _
                      ByVal strOrderBy As String, _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal guidCoatingID As Guid) _
                      As clsDsCoating
        ' ---------------------------------------------------------------------------------
        Try
            ' The sort text is checked while the SQL string is built, which is inside the Try, so
            ' a rejected ORDER BY reaches the caller wrapped in the "Error retrieving data"
            ' exception.
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating] " & _
                    "WHERE [CoatingID] = @CoatingID"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSql &= " ORDER BY " & ValidateOptionalOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' This command is created fresh on each call, so the parameter added here cannot
                ' collide with another collection.
                scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDsCoating()
                    sdaAdapter.Fill(GetDataSetSort, "Coating")
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetDataSet: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
        ' ---------------------------------------------------------------------------------
    End Function

    ' *********************************************************************************
    '  ValidateOptionalOrderBy
    ' ---------------------------------------------------------------------------------
    '''	<summary>Returns the supplied ORDER BY clause after checking that it holds only
    '''	column names, brackets, commas, dots and sort directions.</summary>
    Private Shared Function ValidateOptionalOrderBy(ByVal strOrderBy As String) As String
        ' Each comma-separated item must be a column name (plain or in square brackets, with
        ' optional dotted parts) followed by nothing or by ASC or DESC. "[PileNumber] DESC, [CoatingDate]"
        ' passes, while "LEN(PileNumber)" fails on the parentheses. Quotes, semicolons and hyphens
        ' are rejected as well. Nothing skips the check and is returned as is, and an empty string
        ' also passes, because the pattern allows zero items.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, _
                "^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?" & _
                "(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$", _
                RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The text is returned unchanged, not rebuilt, so whatever passes the pattern goes
        ' straight into the SQL.
        Return strOrderBy
    End Function

#End Region
#Region " GetRecord "

    ' *********************************************************************************
    '  GetRecord
    ' ---------------------------------------------------------------------------------
    '''	<overloads>Returns a populated <see cref="clsDsCoating"> object containing the record
    '''	matching the supplied parameters.</overloads>	
    ''' 	
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="guidCoatingID">
    '''	Coating ID	
    '''	</param>
    Public Shared Function GetRecord( _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal guidCoatingID As Guid) _
                      As clsDsCoating
        ' ---------------------------------------------------------------------------------
        Try
            ' Same query as GetDataSet(scConnection, guidCoatingID). If the ID is not found, the
            ' Coating table is empty and Nothing is not returned.
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating] " & _
                    "WHERE [CoatingID] = @CoatingID" & _
                    ""
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@CoatingID", guidCoatingID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New clsDsCoating()
                    sdaAdapter.Fill(GetRecord, "Coating")
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetRecord: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
        ' ---------------------------------------------------------------------------------
    End Function

    ' *********************************************************************************
    '  GetRecord
    ' ---------------------------------------------------------------------------------
    '''	<summary>Returns a populated <see cref="clsDsCoating"> object containing the 
    ''' record matching the supplied parameters.	
    '''	</summary>
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="aspParams">
    '''	SqlParameter objects to match in the WHERE clause of the form
    ''' [Column] = [Parameter Name].	All parameter names must match the column names and 
    ''' start with the "@" symbol.
    '''	</param>
    Public Shared Function GetRecord( _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                      As clsDsCoating
        ' Exact-match lookup. Unlike GetRecordLike, string values are compared with "=" here, so %
        ' and _ in a value are taken literally.
        Try
            'Build SQL statement shared by all calls, then add the WHERE clause, 
            ' as relevant
            Dim aclsConditions As New List(Of String)()
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating]"

            ' With no parameters there is no WHERE clause, so every row in the table is returned,
            ' not just one record.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' The "@" is trimmed from both ends of the name, so "@PileNumber" becomes the
                ' column "[PileNumber]" while the placeholder keeps its "@".
                aclsConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & spParam.ParameterName)
            Next
            If aclsConditions.Count > 0 Then
                strSql &= " WHERE " & String.Join(" AND ", aclsConditions.ToArray())
            End If
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' The same SqlParameter objects that built the WHERE text are attached here, so
                ' each placeholder in the SQL has a matching parameter.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New clsDsCoating()
                    sdaAdapter.Fill(GetRecord, "Coating")
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetRecord: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
    End Function

    ' *********************************************************************************
    '  GetRecordLike
    ' ---------------------------------------------------------------------------------
    '''	<summary>Returns a populated <see cref="clsDsCoating"> object containing the 
    ''' record matching the supplied parameters.	
    '''	</summary>
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="aspParams">
    '''	SqlParameter objects to match in the WHERE clause of the form
    ''' [Column] = [Parameter Name].  A string value supplied to a parameter is 
    ''' compared with LIKE instead of the standard = comparison.	All parameter names 
    ''' must match the column names and start with the "@" symbol.
    '''	</param>
    Public Shared Function GetRecordLike( _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                      As clsDsCoating
        ' Same as GetRecord with parameters, except that a String value is compared with LIKE. Any
        ' number of rows can come back, not just one.
        Try
            'Build SQL statement shared by all calls, then add the WHERE clause, 
            ' as relevant
            Dim aclsConditions As New List(Of String)()
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on SqlDbType, so a
                ' parameter typed NVarChar whose Value is DBNull is compared with "=".
                If TypeOf spParam.Value Is String Then
                    ' "LIKE" matching on string fields
                    aclsConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                            "] LIKE " & spParam.ParameterName)
                Else
                    ' "=" matching on anything except string fields (including null)
                    aclsConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                            "] = " & spParam.ParameterName)
                End If
            Next
            If aclsConditions.Count > 0 Then
                strSql &= " WHERE " & String.Join(" AND ", aclsConditions.ToArray())
            End If
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' A parameter that is already in another command's collection makes AddRange
                ' throw, and that exception is wrapped below.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New clsDsCoating()
                    sdaAdapter.Fill(GetRecordLike, "Coating")
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetRecord: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
    End Function

#End Region
#Region " GetDataRow "

    ' *********************************************************************************
    '  GetDataRow
    ' ---------------------------------------------------------------------------------
    '''	<overloads>Returns a populated <see cref="clsDrCoating"> object 
    ''' containing the record matching the supplied parameters.</overloads>	
    ''' 	
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="stTransaction">
    '''	<strong>SqlTransaction</strong> the command runs in.	
    '''	</param>
    Public Shared Function GetDataRow( _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal stTransaction As SqlTransaction) _
                      As clsDrCoating
        ' ---------------------------------------------------------------------------------
        Try
            ' This overload has no WHERE and no ORDER BY, so it reads the whole table. The row it
            ' returns is whichever one the server sends first, and no particular row is
            ' guaranteed.
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating]" & _
                    ""
            ' When the connection has a pending transaction, SqlClient refuses to run a command
            ' that does not carry it. The transaction is passed here so the read happens inside it
            ' and sees its uncommitted changes.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' The temporary table only receives the rows, and Fill into a DataTable
                    ' ignores table names. Using disposes the table when the block ends.
                    Using dtCoatingTemp As New clsDtCoating()
                        sdaAdapter.Fill(dtCoatingTemp)
                        ' When no rows come back, GetDataRow is never assigned, so the function
                        ' returns Nothing.
                        If dtCoatingTemp.Rows.Count > 0 Then
                            ' DirectCast throws InvalidCastException if the row is not a
                            ' clsDrCoating, and that exception is wrapped below like any other
                            ' failure.
                            GetDataRow = DirectCast(dtCoatingTemp.Rows(0), clsDrCoating)
                        End If
                    End Using
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetDataRow: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
        ' ---------------------------------------------------------------------------------
    End Function

    ' *********************************************************************************
    '  GetDataRow
    ' ---------------------------------------------------------------------------------
    '''	<summary>Returns a populated <see cref="clsDrCoating"> object
    '''	containing the record matching the supplied parameters.	
    '''	</summary>
    '''	<param name="scConnection">
    '''	<strong>SqlConnection</strong> used to access the database.	
    '''	</param>
    '''	<param name="stTransaction">
    '''	<strong>SqlTransaction</strong> the command runs in.	
    '''	</param>
    '''	<param name="aspParams">
    '''	SqlParameter objects to match in the WHERE clause of the form
    ''' [Column] = [Parameter Name].	All parameter names must match the column names and 
    ''' start with the "@" symbol.
    '''	</param>
    Public Shared Function GetDataRow( _
                      ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal stTransaction As SqlTransaction, _
                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                      As clsDrCoating
        ' Returns only the first matching row, or Nothing when none match. With several matches
        ' and no ORDER BY, the server decides which row comes first.
        Try
            'Build SQL statement shared by all calls, then add the WHERE clause, 
            ' as relevant
            Dim aclsConditions As New List(Of String)()
            Dim strSql As String = _
                    "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], " & _
                    "[UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                    "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], " & _
                    "[SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
                    "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], " & _
                    "[SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                    "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], " & _
                    "[SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], " & _
                    "[SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
                    "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                    "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], " & _
                    "[MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
                    "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], " & _
                    "[PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], " & _
                    "[PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                    "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], " & _
                    "[CorrectiveAction], [InspectionComment], [OperatorSignature], " & _
                    "[OperatorName], [CreatedDate], [ModifiedDate] " & _
                    "FROM [Coating]"

            ' Every parameter must name a real column, because a wrong name fails only when the
            ' server compiles the query, and it then surfaces as the wrapped "Error retrieving
            ' data" exception.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' Always "=", even for strings, so % and _ in a value are matched literally. This
                ' differs from GetRecordLike and GetDataSetLikeSort.
                aclsConditions.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & spParam.ParameterName)
            Next
            If aclsConditions.Count > 0 Then
                strSql &= " WHERE " & String.Join(" AND ", aclsConditions.ToArray())
            End If
            ' The command carries the transaction because the connection may have one pending, and
            ' SqlClient rejects commands on such a connection that do not carry it.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtCoatingTemp As New clsDtCoating()
                        sdaAdapter.Fill(dtCoatingTemp)
                        ' If nothing matches, GetDataRow stays unassigned, so callers must check
                        ' the result for Nothing before using it.
                        If dtCoatingTemp.Rows.Count > 0 Then
                            GetDataRow = DirectCast(dtCoatingTemp.Rows(0), clsDrCoating)
                        End If
                    End Using
                End Using
            End Using
        Catch eExcept As System.Threading.ThreadAbortException
            Throw    'Don't handle any termination exceptions
        Catch eExcept As Exception
            'Wrap any other exceptions in a @friendly@ exception and throw it
            Throw New ApplicationException( _
                            "clsDBCoating.GetDataRow: Error retrieving data from " & _
                            "table ""Coating"": " & eExcept.Message, eExcept)
        End Try
    End Function

#End Region

#End Region

End Class
