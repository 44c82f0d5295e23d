' Reads rows of the PileReStrike table into typed DataSet and DataTable objects through SqlClient.
' Every public method builds a SELECT over the same thirteen columns, opens its own connection
' from g_strConnectionString, fills the result through a SqlDataAdapter and returns it, so no
' connection is shared between calls. Filters come from a Guid key bound as @PileReStrikeID, or
' from caller-supplied SqlParameters whose names, without the '@', become column names joined with
' AND; the Like variants compare string values with LIKE. Sort variants first pass the caller's
' text through GetOrderByClause, which rebuilds it from astrSortColumns and ASC/DESC only.
' Failures other than thread aborts are rethrown as ApplicationException with the method name and
' the original exception inside.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Threading
#End Region

'*****************************************************************************
'Class        : clsDBPileReStrike
'
'Description  : 
'This class provides all of the crud (create, read, update and delete) 
'methods.
'*****************************************************************************
Partial Friend NotInheritable Class clsDBPileReStrike

    ''' <summary>
    ''' These are the only column names GetOrderByClause accepts, and they match the thirteen
    ''' columns every SELECT here returns. The spelling in this array is what appears in the
    ''' generated ORDER BY, so a column added to the queries must also be added here before it can
    ''' be sorted on.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns() As String = { _
        "PileReStrikeID", "PileNumber", "LocationID", "RigPlantNumber", _
        "HammerDrop", "TotalDropCount", "ReStrikeMovement", "OperatorName", _
        "OperationDate", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}

    ''' <summary>
    ''' Rebuilds a caller's sort expression into ORDER BY text made only of bracketed whitelisted
    ''' names and ASC/DESC, which the Sort methods then append after ORDER BY. Terms are separated
    ''' by commas, and each is a column, optionally in brackets, plus an optional direction; for
    ''' example "zone desc, [PileNumber]" becomes "[Zone] DESC, [PileNumber]". A term that fails any
    ''' check throws ArgumentException rather than being dropped.
    ''' </summary>
    Private Shared Function GetOrderByClause(ByVal strOrderBy As String) As String
        ' Only Nothing is rejected here. An empty or blank string passes this check but fails
        ' below, because its single term splits into zero parts.
        If strOrderBy Is Nothing Then
            Throw New ArgumentException("Sort expression is empty.")
        End If
        Dim lstTerms As New List(Of String)
        ' Splitting on commas first means each term is checked on its own, and one bad term
        ' rejects the whole expression.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Each term is trimmed and split on spaces and tabs with empty entries dropped, so
            ' "PileNumber   DESC" still gives exactly two parts.
            Dim astrParts() As String = strTerm.Trim().Split( _
                New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty term, such as the one after the trailing comma in "Zone,";
            ' three or more parts means extra words, as in "Zone DESC X". Both cases reject the
            ' expression.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' Strips one pair of surrounding brackets so that "[Zone]" and "Zone" are looked up
            ' the same way; "[]" becomes an empty name and then fails the lookup.
            If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' The lookup ignores case but returns the array's own spelling, so the name written
            ' into the output always comes from astrSortColumns and never from the caller's text.
            Dim strMatch As String = Array.Find(astrSortColumns, _
                Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid sort column: " & astrParts(0))
            End If
            ' When no direction is given, nothing is appended and SQL Server's default ascending
            ' order applies to that term.
            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                ' The direction is matched ignoring case, so "desc" is accepted; any other word,
                ' such as "Zone DOWN", throws.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            ' Re-bracketing the canonical name gives the same output whether or not the caller
            ' used brackets.
            lstTerms.Add("[" & strMatch & "]" & strDirection)
        Next
        ' Terms are rejoined with ", " in the caller's order, so the first term stays the primary
        ' sort key.
        Return Join(lstTerms.ToArray, ", ")
    End Function

#Region "Datatable Methods"
    ''' <summary>
    ''' Returns the rows whose PileReStrikeID equals the given Guid as a typed clsDtPileReStrike
    ''' table, ordered by the validated sort expression. An invalid expression fails before any
    ''' connection is opened.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidPileReStrikeID As Guid) As clsDtPileReStrike
        Try
            ' Validation runs first so that only rebuilt text reaches the SQL. Its
            ' ArgumentException is caught below and rethrown inside an ApplicationException.
            strOrderBy = GetOrderByClause(strOrderBy)
            Dim strSQL As String
            ' Only the validated sort text is concatenated into the SQL; the key value is passed
            ' as a parameter.
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID ORDER BY " & strOrderBy
            'Create a connection
            Using connSqlConnection As New SqlConnection(g_strConnectionString)
                connSqlConnection.Open()
                'Create a command object
                Using cmdCommand As New SqlCommand(strSQL, connSqlConnection)
                    ' AddWithValue infers the SQL type from the Guid and binds the value as
                    ' uniqueidentifier.
                    cmdCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                    'Create a data adapter
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        'Create and fill a new DataSet
                        Dim dtDataTable As New clsDtPileReStrike
                        ' The adapter fills the DataTable itself rather than a DataSet. An unknown
                        ' key yields an empty table, not an error.
                        daAdapter.Fill(dtDataTable)
                        'Return the DataSet
                        Return dtDataTable
                    End Using
                End Using

                'Closing the connection should not be necessary with the
                'using statement but...
                connSqlConnection.Close()

            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            ' The ThreadAbortException handler above rethrows aborts unchanged so they are not
            ' wrapped here. Every other failure, including a rejected sort expression, gets a
            ' method-name prefix and keeps the original as InnerException, so callers can still
            ' reach the underlying SQL error.
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataTable: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "DataSet Methods"
    ''' <summary>
    ''' Loads every row of PileReStrike with no filter and no ORDER BY, so row order is whatever the
    ''' server returns and the result grows with the table.
    ''' </summary>
    Public Shared Function GetDataSet() As clsDsPileReStrike
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            'Create a connection
            Using connSqlConnection As New SqlConnection(g_strConnectionString)
                connSqlConnection.Open()
                'Create a command object
                Using cmdCommand As New SqlCommand(strSQL, connSqlConnection)
                    'Create a data adapter
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        'Create and fill a new DataSet
                        Dim dsDataSet As New clsDsPileReStrike()
                        ' Passing "PileReStrike" to Fill directs the rows into the typed DataSet's
                        ' table of that name instead of a new table with a default name.
                        daAdapter.Fill(dsDataSet, "PileReStrike")
                        'Return the DataSet
                        Return dsDataSet
                    End Using
                End Using

                'Closing the connection should not be necessary with the
                'using statement but...
                connSqlConnection.Close()

            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Works like the unfiltered load but adds an ORDER BY built by GetOrderByClause, and fills the
    ''' same named table of clsDsPileReStrike.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPileReStrike
        Try
            strOrderBy = GetOrderByClause(strOrderBy)
            Dim strSQL As String
            ' The sort text is appended directly after ORDER BY, so it must be the rebuilt value
            ' from GetOrderByClause and not the raw argument.
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] ORDER BY " & strOrderBy
            'Create a connection
            Using connSqlConnection As New SqlConnection(g_strConnectionString)
                connSqlConnection.Open()
                'Create a command object
                Using cmdCommand As New SqlCommand(strSQL, connSqlConnection)
                    'Create a data adapter
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        'Create and fill a new DataSet
                        Dim dsDataSet As New clsDsPileReStrike()
                        daAdapter.Fill(dsDataSet, "PileReStrike")
                        'Return the DataSet
                        Return dsDataSet
                    End Using
                End Using

                'Closing the connection should not be necessary with the
                'using statement but...
                connSqlConnection.Close()

            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileReStrike
        Try
            Dim lstWhereClauses As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                ' The leading '@' is required because the name serves both as the placeholder and,
                ' once stripped, as the column name. This exception is raised inside the Try, so
                ' it reaches the caller wrapped in a second ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@Zone" gives "[Zone]". The
                ' result must name a real column, or the server rejects the query and the error is
                ' wrapped below.
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                    New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            ' Skipping WHERE when the list is empty avoids a dangling keyword and returns all
            ' rows.
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")
            End If
            Using connSqlConnection As New SqlConnection( _
                    g_strConnectionString)
                connSqlConnection.Open()

                Using cmdCommand As New SqlCommand( _
                        strSQL, connSqlConnection)
                    ' The caller's own SqlParameter objects are attached, so their names, types
                    ' and values all go into the query as supplied.
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As New SqlDataAdapter( _
                            cmdCommand)
                        Dim dsDataSet As New clsDsPileReStrike
                        ' Results go into the typed DataSet's "PileReStrike" table; when nothing
                        ' matches, that table is empty.
                        daDataAdapter.Fill(dsDataSet, "PileReStrike")
                        Return dsDataSet
                    End Using
                End Using

                connSqlConnection.Close()
            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileReStrike
        Try
            strOrderBy = GetOrderByClause(strOrderBy)
            Dim lstWhereClauses As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                    New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the optional WHERE, so the clause order stays valid
            ' whether or not any filters were given.
            strSQL &= " ORDER BY " & strOrderBy
            Using connSqlConnection As New SqlConnection( _
                    g_strConnectionString)
                connSqlConnection.Open()

                Using cmdCommand As New SqlCommand( _
                        strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As New SqlDataAdapter( _
                            cmdCommand)
                        Dim dsDataSet As New clsDsPileReStrike
                        daDataAdapter.Fill(dsDataSet, "PileReStrike")
                        Return dsDataSet
                    End Using
                End Using

                connSqlConnection.Close()
            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileReStrike
        Try
            Dim lstWhereClauses As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' The runtime type of Value decides the operator: a String picks LIKE, and
                ' anything else, such as a Guid, a date, a number, DBNull or Nothing, picks "=".
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")
            End If
            Using connSqlConnection As New SqlConnection( _
                    g_strConnectionString)
                connSqlConnection.Open()

                Using cmdCommand As New SqlCommand( _
                        strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As New SqlDataAdapter( _
                            cmdCommand)
                        Dim dsDataSet As New clsDsPileReStrike
                        daDataAdapter.Fill(dsDataSet, "PileReStrike")
                        Return dsDataSet
                    End Using
                End Using

                connSqlConnection.Close()
            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Adds a validated ORDER BY to the LIKE-capable filter. The clause rules are the same as in
    ''' GetDataSetLike, and the sort expression is rebuilt before any parameter is inspected.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPileReStrike
        Try
            strOrderBy = GetOrderByClause(strOrderBy)
            Dim lstWhereClauses As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' The same String-versus-other test applies here: a string Value takes LIKE, and
                ' every other value takes "=".
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")
            End If
            ' ORDER BY is appended last, after any WHERE, for the same clause-order reason as in
            ' GetDataSetSort.
            strSQL &= " ORDER BY " & strOrderBy
            Using connSqlConnection As New SqlConnection( _
                    g_strConnectionString)
                connSqlConnection.Open()

                Using cmdCommand As New SqlCommand( _
                        strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As New SqlDataAdapter( _
                            cmdCommand)
                        Dim dsDataSet As New clsDsPileReStrike
                        daDataAdapter.Fill(dsDataSet, "PileReStrike")
                        Return dsDataSet
                    End Using
                End Using

                connSqlConnection.Close()
            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Loads the rows with the given PileReStrikeID into the typed DataSet. The SQL and the result
    ''' match GetRecord(Guid), and a Guid with no match returns an empty table instead of throwing.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidPileReStrikeID As Guid) As clsDsPileReStrike
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"
            'Create a connection
            Using connSqlConnection As New SqlConnection(g_strConnectionString)
                connSqlConnection.Open()
                'Create a command object
                Using cmdCommand As New SqlCommand(strSQL, connSqlConnection)
                    ' The key is always bound as a parameter, so the SQL text is identical on
                    ' every call.
                    cmdCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                    'Create a data adapter
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        'Create and fill a new DataSet
                        Dim dsDataSet As New clsDsPileReStrike()
                        daAdapter.Fill(dsDataSet, "PileReStrike")
                        'Return the DataSet
                        Return dsDataSet
                    End Using
                End Using

                'Closing the connection should not be necessary with the
                'using statement but...
                connSqlConnection.Close()

            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Looks up by key and adds a validated ORDER BY, filling clsDsPileReStrike rather than the
    ''' bare DataTable returned by GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidPileReStrikeID As Guid) As clsDsPileReStrike
        Try
            strOrderBy = GetOrderByClause(strOrderBy)
            Dim strSQL As String
            ' The rebuilt sort text is appended after the fixed WHERE clause.
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID ORDER BY " & strOrderBy
            'Create a connection
            Using connSqlConnection As New SqlConnection(g_strConnectionString)
                connSqlConnection.Open()
                'Create a command object
                Using cmdCommand As New SqlCommand(strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                    'Create a data adapter
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        'Create and fill a new DataSet
                        Dim dsDataSet As New clsDsPileReStrike()
                        daAdapter.Fill(dsDataSet, "PileReStrike")
                        'Return the DataSet
                        Return dsDataSet
                    End Using
                End Using

                'Closing the connection should not be necessary with the
                'using statement but...
                connSqlConnection.Close()

            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetDataSet: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "GetRecord Methods"
    ''' <summary>
    ''' Fetches by key into clsDsPileReStrike. Callers should check the row count of the
    ''' "PileReStrike" table, because a missing record comes back as an empty table, not as Nothing.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidPileReStrikeID As Guid) As clsDsPileReStrike
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"
            'Create a connection
            Using connSqlConnection As New SqlConnection(g_strConnectionString)
                connSqlConnection.Open()
                'Create a command object
                Using cmdCommand As New SqlCommand(strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                    'Create a data adapter
                    Using daAdapter As New SqlDataAdapter(cmdCommand)
                        'Create and fill a new DataSet
                        Dim dsDataSet As New clsDsPileReStrike()
                        ' Each successful call returns a newly created DataSet, so nothing is
                        ' cached or shared between calls.
                        daAdapter.Fill(dsDataSet, "PileReStrike")
                        'Return the DataSet
                        Return dsDataSet
                    End Using
                End Using

                'Closing the connection should not be necessary with the
                'using statement but...
                connSqlConnection.Close()

            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetRecord: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds the same equality filter from parameter names as the ParamArray GetDataSet and
    ''' produces identical SQL. It returns every matching row, not just one, and its errors carry
    ''' the GetRecord prefix.
    ''' </summary>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileReStrike
        Try
            Dim lstWhereClauses As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' For example, @LocationID and @IsActive produce "[LocationID] = @LocationID AND
                ' [IsActive] = @IsActive" once the conditions are joined below.
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                    New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            ' With no parameters, the WHERE is omitted and every row in the table is returned.
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")
            End If
            Using connSqlConnection As New SqlConnection( _
                    g_strConnectionString)
                connSqlConnection.Open()

                Using cmdCommand As New SqlCommand( _
                        strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As New SqlDataAdapter( _
                            cmdCommand)
                        Dim dsDataSet As New clsDsPileReStrike
                        daDataAdapter.Fill(dsDataSet, "PileReStrike")
                        Return dsDataSet
                    End Using
                End Using

                connSqlConnection.Close()
            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetRecord: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' LIKE-capable variant of GetRecord, choosing the operator per parameter in the same way as
    ''' GetDataSetLike. Conditions are combined with AND, so every string pattern and every exact
    ''' value must hold for a row to be returned.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPileReStrike
        Try
            Dim lstWhereClauses As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' Only the .NET type of Value decides the operator, so a Guid or a number uses "="
                ' even when the column holds text.
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim( _
                        New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSQL As String
            strSQL = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], [HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], [OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileReStrike]"
            If lstWhereClauses.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")
            End If
            Using connSqlConnection As New SqlConnection( _
                    g_strConnectionString)
                connSqlConnection.Open()

                Using cmdCommand As New SqlCommand( _
                        strSQL, connSqlConnection)
                    cmdCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As New SqlDataAdapter( _
                            cmdCommand)
                        Dim dsDataSet As New clsDsPileReStrike
                        daDataAdapter.Fill(dsDataSet, "PileReStrike")
                        Return dsDataSet
                    End Using
                End Using

                connSqlConnection.Close()
            End Using

        Catch exIO As ThreadAbortException
            'Ignore
            Throw
        Catch ex As Exception
            ' Errors here carry the same GetRecord prefix as the other GetRecord overloads, so the
            ' message names the method but not which overload failed.
            Throw New ApplicationException( _
                "clsDBPileReStrike.GetRecord: " _
                & "Error retrieving data from table ""PileReStrike"": " _
                & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
