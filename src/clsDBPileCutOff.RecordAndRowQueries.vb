' Reads rows of the PileCutOff table into typed ADO.NET containers, and every query here selects
' the same eighteen columns. GetRecord and GetRecordLike fill a new clsDsPileCutOff on a
' connection they open and close themselves from mdlDeclaration.g_strConnectionString. GetDataRow,
' GetDataRowLike, GetDataTable and GetDataTableSort run on a connection the caller passes in and
' leave it with the caller. The filtered overloads build their WHERE clause from the names of the
' SqlParameter objects passed in, one condition per parameter joined with AND. Failures are
' wrapped in an ApplicationException carrying the class name, a method-group name and the table
' name, while ThreadAbortException passes through unchanged.
#Region " Imports "

Imports System.Data.SqlClient

#End Region

Partial Friend NotInheritable Class clsDBPileCutOff

#Region " Member Variables "

    'NOTE: Generated code does not use transactions.

#End Region

#Region " Methods "

#Region " GetRecord "

    ''' <summary>
    ''' Loads the PileCutOff row whose key equals guidPileCutOffID into a new clsDsPileCutOff. When
    ''' no row has that key, the dataset comes back without rows rather than as Nothing, so callers
    ''' must check the row count before reading.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal guidPileCutOffID As System.Guid) As clsDsPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dsPileCutOff As clsDsPileCutOff
        Try

            'NOTE: Issues encountered creating the stored procedure 
            'select statements, then we have to use this SQL text instead.
            Const strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]" _
                & " WHERE [PileCutOffID] = @PileCutOffID"

            ' This overload owns its connection: it is opened here and closed at the end. The
            ' Using block still disposes and closes it if Open, Fill or anything in between
            ' throws.
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsPileCutOff = New clsDsPileCutOff
                        ' Fill puts the rows into the dataset's table named "PileCutOff", and
                        ' creates that table if the dataset has none by that name. Callers must
                        ' read the rows back under this same name.
                        sdaAdapter.Fill(dsPileCutOff, "PileCutOff")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so callers still see a ThreadAbortException;
            ' without this clause the general handler below would catch it and turn it into an
            ' ApplicationException.
            Throw
        Catch exError As Exception
            ' Any other failure, such as a connection or SQL error, becomes an
            ' ApplicationException whose message carries the original text and whose
            ' InnerException keeps the original exception.
            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        ' This line is reached only after a successful fill, because every failure path above
        ' throws.
        Return dsPileCutOff

    End Function

    ''' <summary>
    ''' Selects the rows whose columns equal the values of all the given parameters. With no
    ''' parameters the WHERE clause is left out and every row of the table is returned.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dsPileCutOff As clsDsPileCutOff
        Try
            ' This list collects one condition per parameter, in the order the parameters were
            ' passed.
            Dim lstParams As New Generic.List(Of String)
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Each parameter name must start with "@" because the column name is taken from
                ' it. The ApplicationException thrown here is caught by the handler below and
                ' wrapped again, so the caller finds it as the InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips '@' from both ends of the name, and the column name is put in
                ' brackets. For example, a parameter named "@PileNumber" yields "[PileNumber] =
                ' @PileNumber", so each name must match a PileCutOff column exactly apart from the
                ' prefix.
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The conditions are joined with AND, so a row must match every parameter. For
            ' example, "@LocationID" and "@FinalCut" give " WHERE [LocationID] = @LocationID AND
            ' [FinalCut] = @FinalCut".
            If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The same SqlParameter objects whose names built the WHERE clause are
                    ' attached to this command, so every placeholder in the text has a value.
                    ' Their type and value are whatever the caller set.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsPileCutOff = New clsDsPileCutOff
                        sdaAdapter.Fill(dsPileCutOff, "PileCutOff")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return dsPileCutOff

    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetRecord, except that String values are compared with
    ''' LIKE. Wildcards such as % and _ that the caller puts in the value therefore take effect.
    ''' </summary>
    Public Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dsPileCutOff As clsDsPileCutOff
        Try
            Dim lstParams As New Generic.List(Of String)
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice depends on the runtime type of Value, and only String values get
                ' LIKE. A Nothing or DBNull value is not a String, so it gets "=", and under the
                ' SQL Server default ANSI_NULLS setting "= NULL" matches no rows.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Mixed conditions are possible. For example, "@PileNumber" = "P1%" and "@FinalCut" =
            ' True give "[PileNumber] LIKE @PileNumber AND [FinalCut] = @FinalCut".
            If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsPileCutOff = New clsDsPileCutOff
                        sdaAdapter.Fill(dsPileCutOff, "PileCutOff")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetRecord: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return dsPileCutOff

    End Function

#End Region

#Region " GetDataRow "

    ''' <summary>
    ''' Returns the first row of the whole PileCutOff table as a typed row, or Nothing when the
    ''' table is empty. Fill opens the caller's connection if it is closed and closes it again
    ''' afterwards, and it leaves an already open connection open.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDBPileCutOff.clsDrPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim drPileCutOff As clsDBPileCutOff.clsDrPileCutOff = Nothing
        ' The row variable starts as Nothing so that an empty result falls through to the Return
        ' unchanged.
        Try
            Const strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtPileCutOff As New clsDBPileCutOff.clsDtPileCutOff
                        sdaAdapter.Fill(dtPileCutOff)
                        ' Without an ORDER BY the server promises no row order, so when there are
                        ' several rows, which one comes back is not fixed. The cast relies on the
                        ' typed table producing clsDrPileCutOff rows.
                        If dtPileCutOff.Rows.Count > 0 Then drPileCutOff = CType(dtPileCutOff.Rows(0), clsDBPileCutOff.clsDrPileCutOff)
                    End Using
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return drPileCutOff

    End Function

    ''' <summary>
    ''' Returns the first row that matches all the parameters, on the caller's connection, or
    ''' Nothing when no row matches. The WHERE clause is built the same way as in the parameter
    ''' overload of GetRecord.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCutOff.clsDrPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim drPileCutOff As clsDBPileCutOff.clsDrPileCutOff = Nothing
        Try
            Dim lstParams As New Generic.List(Of String)
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's parameters are attached here, and each one's name has already
                ' become a column condition above.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtPileCutOff As New clsDBPileCutOff.clsDtPileCutOff
                        sdaAdapter.Fill(dtPileCutOff)
                        ' When several rows match, only the first one read is returned and the
                        ' others are ignored.
                        If dtPileCutOff.Rows.Count > 0 Then drPileCutOff = CType(dtPileCutOff.Rows(0), clsDBPileCutOff.clsDrPileCutOff)
                    End Using
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return drPileCutOff

    End Function

    ''' <summary>
    ''' The LIKE variant of the parameter GetDataRow: String values are compared with LIKE using the
    ''' caller's wildcards, other values with "=", and the first matching row is returned, or
    ''' Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCutOff.clsDrPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim drPileCutOff As clsDBPileCutOff.clsDrPileCutOff = Nothing
        Try
            Dim lstParams As New Generic.List(Of String)
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' This uses the same runtime-type test as GetRecordLike. For example, "P1%" passed
                ' as "@PileNumber" gives "[PileNumber] LIKE @PileNumber" and matches every pile
                ' number that starts with P1.
                If TypeOf spParam.Value Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtPileCutOff As New clsDBPileCutOff.clsDtPileCutOff
                        sdaAdapter.Fill(dtPileCutOff)
                        If dtPileCutOff.Rows.Count > 0 Then drPileCutOff = CType(dtPileCutOff.Rows(0), clsDBPileCutOff.clsDrPileCutOff)
                    End Using
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return drPileCutOff

    End Function

    ''' <summary>
    ''' Looks up a row by PileCutOffID on the caller's connection and returns Nothing when no row
    ''' has that key.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidPileCutOffID As System.Guid) As clsDBPileCutOff.clsDrPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim drPileCutOff As clsDBPileCutOff.clsDrPileCutOff = Nothing
        Try
            Const strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]" _
                & " WHERE [PileCutOffID] = @PileCutOffID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' As in GetRecord, the Guid goes to the server as a typed parameter, not as text.
                scCommand.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtPileCutOff As New clsDBPileCutOff.clsDtPileCutOff
                        sdaAdapter.Fill(dtPileCutOff)
                        ' When at most one row has the key, Rows(0) is that row; otherwise only
                        ' the first row read is kept.
                        If dtPileCutOff.Rows.Count > 0 Then drPileCutOff = CType(dtPileCutOff.Rows(0), clsDBPileCutOff.clsDrPileCutOff)
                    End Using
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataRow: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return drPileCutOff

    End Function

#End Region

#Region " GetDataTable "

    ''' <summary>
    ''' Returns every PileCutOff row in a new typed table, using the caller's connection. An empty
    ''' table gives a table with no rows, not Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDBPileCutOff.clsDtPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dtPileCutOff As clsDBPileCutOff.clsDtPileCutOff
        Try
            Const strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created here and not disposed, because ownership passes to the
                    ' caller through the return value.
                    dtPileCutOff = New clsDBPileCutOff.clsDtPileCutOff
                    sdaAdapter.Fill(dtPileCutOff)
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return dtPileCutOff

    End Function

    ''' <summary>
    ''' Returns all rows sorted by strOrderBy, which is added as is after " ORDER BY " and so must
    ''' be a valid SQL sort list, such as "[PileNumber] DESC, [CutOffDate]". With an empty string
    ''' the server rejects the statement, and the error arrives wrapped in an ApplicationException.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDBPileCutOff.clsDtPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dtPileCutOff As clsDBPileCutOff.clsDtPileCutOff
        Try
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]" _
                & " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtPileCutOff = New clsDBPileCutOff.clsDtPileCutOff
                    sdaAdapter.Fill(dtPileCutOff)
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return dtPileCutOff

    End Function

    ''' <summary>
    ''' Returns, in a new table, every row whose columns equal all the parameter values, with the
    ''' WHERE clause built as in GetRecord. With no parameters the whole table is returned.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCutOff.clsDtPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dtPileCutOff As clsDBPileCutOff.clsDtPileCutOff
        Try
            Dim lstParams As New Generic.List(Of String)
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameter objects are attached to this command after their names have shaped
                ' the SQL text, so text and values stay in step.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtPileCutOff = New clsDBPileCutOff.clsDtPileCutOff
                    sdaAdapter.Fill(dtPileCutOff)
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return dtPileCutOff

    End Function

    ''' <summary>
    ''' Combines filtering with sorting. strOrderBy comes first in the argument list because a
    ''' ParamArray must be the last parameter.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDBPileCutOff.clsDtPileCutOff

        'NOTE: Generated code does not use transactions.
        Dim dtPileCutOff As clsDBPileCutOff.clsDtPileCutOff
        Try
            Dim lstParams As New Generic.List(Of String)
            Dim strSQL As String = "" _
                & "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstParams.Count > 0 Then strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            ' ORDER BY is added after any WHERE clause, as SQL requires. For example,
            ' "@LocationID" with "[PileNumber]" gives "... WHERE [LocationID] = @LocationID ORDER
            ' BY [PileNumber]", and with no parameters the sort applies to the whole table.
            strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtPileCutOff = New clsDBPileCutOff.clsDtPileCutOff
                    ' Fill appends the sorted rows to the new table in the order the server
                    ' returns them, so the table's row order follows strOrderBy.
                    sdaAdapter.Fill(dtPileCutOff)
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error retrieving data from table ""PileCutOff"": " & exError.Message, exError)
        End Try

        Return dtPileCutOff

    End Function

#End Region

#End Region

End Class
