' Reads rows of the CleanOutBackfill table into the typed dataset, data table and row classes,
' always selecting the same fourteen columns. The dataset methods open their own connection from
' g_strConnectionString; the row and table methods run on a connection the caller passes in.
' Filters come either from a Guid bound to @CleanOutBackfillID or from SqlParameter arrays, where
' each parameter's name without its '@' becomes the column name in the WHERE clause. Sort text
' from callers passes through BuildOrderBy, which checks it against s_astrOrderColumns before it
' reaches the SQL. Every method rethrows ThreadAbortException unchanged and wraps any other
' failure, its own validation errors included, in an ApplicationException that keeps the original
' as InnerException.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Friend NotInheritable Class clsDBCleanOutBackfill

#Region " ADO.NET Code Generator "

    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                               ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill

        ' Assigned only inside the Try block; every failure path throws, so the Return below only
        ' runs after Fill has completed.
        Dim dsDataSet As clsDsCleanOutBackfill

        Try
            ' One condition string per parameter, in the order the parameters were passed; they
            ' are joined with AND below.
            Dim alWhereParams As New System.Collections.Generic.List(Of String)

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            ' The constant SELECT cannot be extended in place, so the WHERE and ORDER BY clauses
            ' are appended to this copy.
            Dim strSQLWithWhere As String = strSQL

            ' Build the Where Params 
            For Each spParam As SqlParameter In aspParams
                ' The parameter name doubles as the column name and as the placeholder in the SQL,
                ' so it must begin with '@'. The exception thrown here is caught by the general
                ' Catch below and reaches the caller wrapped in a second ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A Nothing or DBNull value is not a String, so it gets '=', and in SQL '= NULL'
                ' matches no row.
                If TypeOf spParam.Value Is String Then
                    ' Trim removes '@' from both ends of the name, so "@PileNumber" becomes the
                    ' column [PileNumber]. The column name is taken from the caller's parameter
                    ' name as is and is not checked against s_astrOrderColumns.
                    alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Append Where statement.
            If alWhereParams.Count > 0 Then
                ' With no parameters the WHERE clause is left out entirely and every row of the
                ' table is returned.
                strSQLWithWhere &= " WHERE " & Join(alWhereParams.ToArray, " AND ")
            End If

            ' Append Order By 
            strSQLWithWhere &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' This method owns the connection: it is opened here and closed and disposed before
            ' the method returns.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQLWithWhere, scConnection)

                    ' The caller's SqlParameter objects are bound directly, so their names must
                    ' match the placeholders built above. ADO.NET rejects a parameter that already
                    ' belongs to another command's collection.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsCleanOutBackfill()
                        ' The rows go into the dataset table named "CleanOutBackfill"; no rows
                        ' gives an empty table, not Nothing.
                        sdaDataAdapter.Fill(dsDataSet, "CleanOutBackfill")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged rather than being wrapped like other errors.
            Throw

        Catch excException As Exception

            ' The caller sees ApplicationException for SQL errors, bad parameter names and bad
            ' sort text alike, with the original exception available as InnerException.
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Returns a dataset holding the rows whose CleanOutBackfillID equals the given Guid, in
    ''' whatever order the server returns them; a Guid with no match yields an empty table.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal guidCleanOutBackfillID As System.Guid) As clsDsCleanOutBackfill

        Dim dsDataSet As clsDsCleanOutBackfill

        Try

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill] " & _
                                     "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The Guid is bound as a parameter, never concatenated into the SQL text;
                    ' AddWithValue infers the SQL type from the Guid value.
                    scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsCleanOutBackfill()
                        sdaDataAdapter.Fill(dsDataSet, "CleanOutBackfill")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Same Guid lookup as GetDataSet, with the rows ordered by the validated strOrderBy. Example:
    ''' "[PileNumber] asc" becomes ORDER BY [PileNumber] ASC.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                           ByVal guidCleanOutBackfillID As System.Guid) As clsDsCleanOutBackfill

        Dim dsDataSet As clsDsCleanOutBackfill

        Try

            ' Declared with Dim rather than Const because the text includes the result of the
            ' BuildOrderBy call. BuildOrderBy runs inside the Try, so an invalid sort string is
            ' wrapped like any other error.
            Dim strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                    "FROM [CleanOutBackfill] " & _
                                    "WHERE [CleanOutBackfillID] = @CleanOutBackfillID " & _
                                    "ORDER BY " & BuildOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsCleanOutBackfill()
                        sdaDataAdapter.Fill(dsDataSet, "CleanOutBackfill")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Runs the same Guid query as GetDataSet(Guid) and returns the whole dataset; callers read the
    ''' row from its "CleanOutBackfill" table.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidCleanOutBackfillID As System.Guid) As clsDsCleanOutBackfill

        Dim dsDataSet As clsDsCleanOutBackfill

        Try

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill] " & _
                                     "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsCleanOutBackfill()
                        sdaDataAdapter.Fill(dsDataSet, "CleanOutBackfill")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetRecord: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return dsDataSet

    End Function


    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill

        Dim dsDataSet As clsDsCleanOutBackfill

        Try
            Dim alWhereParams As New System.Collections.Generic.List(Of String)

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            Dim strSQLWithWhere As String = strSQL

            ' Build the Where Params 
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Unlike GetRecordLike, String values also use '=', so '%' in a value is compared
                ' literally and is not treated as a wildcard.
                alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam

            ' Append Where statement.
            If alWhereParams.Count > 0 Then
                strSQLWithWhere &= " WHERE " & Join(alWhereParams.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQLWithWhere, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsCleanOutBackfill()
                        sdaDataAdapter.Fill(dsDataSet, "CleanOutBackfill")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetRecord: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Like GetRecord(ParamArray), except that String values use LIKE; it returns all matches in
    ''' the dataset, in no fixed order, since no ORDER BY is added.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill

        Dim dsDataSet As clsDsCleanOutBackfill

        Try
            Dim alWhereParams As New System.Collections.Generic.List(Of String)

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            Dim strSQLWithWhere As String = strSQL

            ' Build the Where Params 
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator depends on the runtime type of the value, not on the declared
                ' SqlDbType of the parameter.
                If TypeOf spParam.Value Is String Then
                    alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Append Where statement.
            If alWhereParams.Count > 0 Then
                strSQLWithWhere &= " WHERE " & Join(alWhereParams.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQLWithWhere, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsCleanOutBackfill()
                        sdaDataAdapter.Fill(dsDataSet, "CleanOutBackfill")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetRecord: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. No ORDER BY is
    ''' applied, so which row comes first is up to the server.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrCleanOutBackfill

        Dim drDataRowReturn As clsDrCleanOutBackfill = Nothing

        Try

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            ' The connection belongs to the caller and is neither opened nor disposed here;
            ' SqlDataAdapter.Fill opens a closed connection for the call and closes it again, and
            ' leaves an open one open.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDtCleanOutBackfill()

                        ' Every matching row is fetched into the temporary table even though only
                        ' the first is kept.
                        sdaDataAdapter.Fill(dtDataTable)
                        ' The returned row still belongs to dtDataTable, which is disposed when
                        ' its Using block ends.
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRowReturn = DirectCast(dtDataTable.Rows(0), clsDrCleanOutBackfill)
                        End If

                    End Using

                End Using

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return drDataRowReturn

    End Function

    ''' <summary>
    ''' Returns the first row matching every parameter by exact equality, or Nothing when none
    ''' matches. This is the connection-based counterpart of GetRecord(ParamArray).
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrCleanOutBackfill

        Dim drDataRowReturn As clsDrCleanOutBackfill = Nothing

        Try
            Dim alWhereParams As New System.Collections.Generic.List(Of String)

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            Dim strSQLWithWhere As String = strSQL

            ' Build the Where Params 
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same name-to-column rule as the other filter methods applies: "@Spoil"
                ' produces "[Spoil] = @Spoil".
                alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam

            ' Append Where statement.
            If alWhereParams.Count > 0 Then
                strSQLWithWhere &= " WHERE " & Join(alWhereParams.ToArray, " AND ")
            End If

            ' Runs on the caller's connection, so this call can share the caller's connection
            ' state, but it sets no transaction on the command.
            Using scCommand As New SqlCommand(strSQLWithWhere, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDtCleanOutBackfill()

                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRowReturn = DirectCast(dtDataTable.Rows(0), clsDrCleanOutBackfill)
                        End If

                    End Using

                End Using

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return drDataRowReturn

    End Function

    ''' <summary>
    ''' Row version of GetRecordLike: String-valued parameters match with LIKE, and all others with
    ''' '='. It returns the first match, or Nothing.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrCleanOutBackfill

        Dim drDataRowReturn As clsDrCleanOutBackfill = Nothing

        Try
            Dim alWhereParams As New System.Collections.Generic.List(Of String)

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            Dim strSQLWithWhere As String = strSQL

            ' Build the Where Params 
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A parameter named "@Comment" with the value "%crack%" produces [Comment] LIKE
                ' @Comment and matches any comment containing "crack".
                If TypeOf spParam.Value Is String Then
                    alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    alWhereParams.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Append Where statement.
            If alWhereParams.Count > 0 Then
                strSQLWithWhere &= " WHERE " & Join(alWhereParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQLWithWhere, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDtCleanOutBackfill()

                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRowReturn = DirectCast(dtDataTable.Rows(0), clsDrCleanOutBackfill)
                        End If

                    End Using

                End Using

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return drDataRowReturn

    End Function

    ''' <summary>
    ''' Fetches the row with the given CleanOutBackfillID on the caller's connection, or Nothing
    ''' when no row has that key.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidCleanOutBackfillID As System.Guid) As clsDrCleanOutBackfill

        Dim drDataRowReturn As clsDrCleanOutBackfill = Nothing

        Try

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill] " & _
                                     "WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDtCleanOutBackfill()

                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRowReturn = DirectCast(dtDataTable.Rows(0), clsDrCleanOutBackfill)
                        End If

                    End Using

                End Using

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

        Return drDataRowReturn

    End Function

    ''' <summary>
    ''' Returns every row of the table in a new typed data table. The caller owns the result and is
    ''' responsible for disposing it.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtCleanOutBackfill

        Try

            Const strSQL As String = "SELECT " & _
                                     "[CleanOutBackfillID], " & _
                                     "[PileNumber], " & _
                                     "[LocationID], " & _
                                     "[SpecifiedLength], " & _
                                     "[ActualLength], " & _
                                     "[ProcessDate], " & _
                                     "[DrillRigNo], " & _
                                     "[Spoil], " & _
                                     "[OperatorName], " & _
                                     "[CreatedDate], " & _
                                     "[ModifiedDate], " & _
                                     "[PlugDepthBefore], " & _
                                     "[PlugDepthAfter], " & _
                                     "[Comment] " & _
                                     "FROM [CleanOutBackfill]"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' Not wrapped in Using, unlike the row methods, because this table is the
                    ' return value.
                    Dim dtDataTable As New clsDtCleanOutBackfill()

                    sdaDataAdapter.Fill(dtDataTable)

                    ' Returning from inside the Using blocks still disposes the adapter and the
                    ' command before control reaches the caller.
                    Return dtDataTable

                End Using

            End Using

        Catch thrbrException As Threading.ThreadAbortException

            Throw

        Catch excException As Exception

            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & excException.Message, excException)

        End Try

    End Function

    ''' <summary>
    ''' The only column names BuildOrderBy accepts, matching the SELECT list. Matched terms are
    ''' written with the spelling given here, whatever the caller's case.
    ''' </summary>
    Private Shared ReadOnly s_astrOrderColumns() As String = {"CleanOutBackfillID", "PileNumber", "LocationID", _
                                                               "SpecifiedLength", "ActualLength", "ProcessDate", _
                                                               "DrillRigNo", "Spoil", "OperatorName", "CreatedDate", _
                                                               "ModifiedDate", "PlugDepthBefore", "PlugDepthAfter", "Comment"}

    ''' <summary>
    ''' Turns a comma-separated sort string into a checked ORDER BY list. Each term is a column
    ''' name, optionally in square brackets, optionally followed by ASC or DESC in any case.
    ''' Example: "processdate desc, [Spoil]" becomes "[ProcessDate] DESC, [Spoil]". A term that
    ''' fails a check throws ApplicationException rather than being dropped.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        Dim alTerms As New System.Collections.Generic.List(Of String)

        ' A null strOrderBy becomes an empty string, which Split returns as one empty term; that
        ' term fails the part-count check, so Nothing, "" and a trailing comma such as "Spoil,"
        ' all throw.
        For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' The term is split on spaces and tabs with empty entries removed, so runs of
            ' whitespace are allowed. "Spoil ASC DESC" has three parts and is rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' The Length check stops a lone "[" from reaching Substring with a negative length.
            ' "[]" strips to an empty name, which then fails the lookup.
            If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strMatch As String = Nothing
            For Each strKnown As String In s_astrOrderColumns
                ' Comparison is ordinal and ignores case, so "pilenumber" matches and is emitted
                ' as "PileNumber". Anything not in the list, including text with extra characters,
                ' throws at the check below.
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                    strMatch = strKnown
                    Exit For
                End If
            Next strKnown
            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid sort column: " & strColumn)
            End If

            ' With no direction given, the term is emitted without ASC or DESC and SQL Server's
            ' default ascending order applies.
            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If

            ' Only a name from the list and a fixed direction keyword are written into the SQL;
            ' nothing of the caller's original text is copied.
            alTerms.Add("[" & strMatch & "]" & strDirection)
        Next strTerm

        ' Terms keep the caller's order and are joined with ", ", so the first term is the primary
        ' sort key.
        Return Join(alTerms.ToArray, ", ")

    End Function

#End Region

End Class
