' Reads rows of the PileCutOff table into the typed DataTable clsDtPileCutOff or the typed DataSet
' clsDsPileCutOff, over a connection and optional transaction that the caller supplies. Every
' method issues one SELECT over the same eighteen columns and then fills a newly created typed
' object with SqlDataAdapter. The filter comes either from a Guid matched against PileCutOffID or
' from SqlParameters whose names, minus the '@', are used as column names. The Like variants test
' String values with LIKE and all other values with =, while the plain parameter overloads use =
' for every value; the Sort variants append the caller's text after ORDER BY. No state is shared
' between calls, and any failure other than a thread abort reaches the caller as an
' ApplicationException that wraps the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileCutOff

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataTable of PileCutOff records rows matching parameter values.
    ''' Returns all rows if no parameters are provided.
    ''' </summary>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="aspParams">Column equality SqlParameters.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) _
                                            As clsDBPileCutOff.clsDtPileCutOff
        ' Everything runs inside this Try, including the '@' check below, so even this method's
        ' own ApplicationException is caught by the generic Catch and rethrown wrapped, with the
        ' first exception kept as InnerException.
        Try
            ' Holds one condition per parameter; it stays empty when the ParamArray is empty, and
            ' then the SELECT returns the whole table.
            Dim aList As New List(Of String)
            Dim strQuery As String
            ' Assigned only inside the Using block, after the adapter is built, so a failure
            ' before that point leaves it unused and control goes to the Catch.
            Dim dtTable As clsDBPileCutOff.clsDtPileCutOff

            'Build WHERE clause
            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            ' A parameter name also serves as the column name: "@PileNumber" filters [PileNumber],
            ' so each name minus its '@' must be a column of PileCutOff or SQL Server rejects the
            ' statement. If Nothing is passed explicitly instead of arguments, this loop throws
            ' and the Catch wraps the error.
            For Each pParam As SqlParameter In aspParams
                ' The name is pasted verbatim into the SQL text as the placeholder, so it has to
                ' carry the '@' marker there; a name such as "PileNumber" is refused here before
                ' any SQL is sent.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' The runtime type of Value picks the operator. A String gets LIKE, so the caller
                ' supplies any % or _ wildcards: "P1%" matches P10 and P1A. A Guid, a number, a
                ' date, Nothing or DBNull.Value gets =.
                If TypeOf (pParam.Value) Is String Then
                    ' Trim("@"c) strips '@' from both ends of the name, so "@PileNumber" yields
                    ' "[PileNumber] LIKE @PileNumber", with the column in brackets and the
                    ' placeholder left as it is.
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    ' Non-string values are compared exactly, e.g. "@LocationID" holding a Guid
                    ' yields "[LocationID] = @LocationID".
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            ' Example: a Guid in "@LocationID" and "12%" in "@PileNumber" produce WHERE
            ' [LocationID] = @LocationID AND [PileNumber] LIKE @PileNumber, so a row must satisfy
            ' every condition to be returned.
            If aList.Count > 0 Then
                strQuery &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Fill typed DataTable
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' The same SqlParameter objects whose names went into the WHERE text are attached
                ' here, so each placeholder always has a matching value. ADO.NET lets a parameter
                ' belong to only one collection at a time, so reusing these objects for another
                ' command can raise an error.
                cmSelect.Parameters.AddRange(aspParams)
                ' Fill opens the connection itself if it is closed and closes it again afterwards;
                ' a connection that is already open stays open.
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    ' A new table is created on every call and nothing is cached, so no matches
                    ' yield an empty table, not Nothing.
                    dtTable = New clsDBPileCutOff.clsDtPileCutOff
                    ' Result columns are mapped to the typed table's columns by name, which is why
                    ' the SELECT lists the columns explicitly rather than using *.
                    daAdapter.Fill(dtTable)
                End Using
            End Using

            Return dtTable

        Catch exp As Threading.ThreadAbortException
            ' Rethrown untouched so a thread abort is not reported as a data error by the wrapping
            ' Catch below.
            Throw
        Catch exp As Exception
            ' Callers see ApplicationException for every other failure, whether from SQL, the
            ' connection or a bad parameter name; the original exception, for example a
            ' SqlException, stays reachable through InnerException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataTableLike

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataTable of PileCutOff records rows matching parameter values.
    ''' Returns all rows if no parameters are provided.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="aspParams">Column equality SqlParameters.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlParameter) _
                                                 As clsDBPileCutOff.clsDtPileCutOff
        ' Builds the filter exactly as GetDataTableLike does and then appends a caller-supplied
        ' sort.
        Try
            ' Starts empty for every call; with no parameters there is no WHERE, but the ORDER BY
            ' below is still appended.
            Dim aList As New List(Of String)
            Dim strQuery As String
            Dim dtTable As clsDBPileCutOff.clsDtPileCutOff

            'Build WHERE clause
            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            ' Each parameter adds one condition; names must start with '@' and, once stripped of
            ' it, name a PileCutOff column.
            For Each pParam As SqlParameter In aspParams
                ' A missing '@' throws here; the Catch below then rewraps that exception, so the
                ' caller sees it as an InnerException.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' String values get LIKE, so a value such as "A_1" also matches "AB1", because _
                ' stands for any single character.
                If TypeOf (pParam.Value) Is String Then
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    ' Values of any other type, including Nothing, are compared with =.
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            ' The conditions are joined before ORDER BY is added, because SQL requires WHERE to
            ' come before ORDER BY.
            If aList.Count > 0 Then
                strQuery &= " WHERE " & Join(aList.ToArray, " AND ")
            End If
            ' strOrderBy is inserted as raw SQL text and must be a valid sort list such as
            ' "[PileNumber], [CutOffDate] DESC". An empty string leaves a bare ORDER BY, the query
            ' fails, and the failure reaches the caller as the wrapped ApplicationException.
            strQuery &= " ORDER BY " & strOrderBy

            'Fill typed DataTable
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' The parameters are bound once the text is complete; the ORDER BY text holds no
                ' placeholders, so only the filter parameters are added.
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dtTable = New clsDBPileCutOff.clsDtPileCutOff
                    ' Rows are added in the order the server returns them, and the DataTable keeps
                    ' that order.
                    daAdapter.Fill(dtTable)
                End Using
            End Using

            Return dtTable

        Catch exp As Threading.ThreadAbortException
            ' Same pass-through as in GetDataTableLike, so an abort is never wrapped.
            Throw
        Catch exp As Exception
            ' Wraps the failure with the original kept as InnerException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataTableLikeSort


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataTable of PileCutOff records.
    ''' </summary>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="guidPileCutOffID">Primary key row to return.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal guidPileCutOffID As Guid) _
                                        As clsDBPileCutOff.clsDtPileCutOff
        ' Looks up a single PileCutOffID; unlike the ParamArray methods, there is no name check or
        ' WHERE building.
        Try
            Dim dtTable As clsDBPileCutOff.clsDtPileCutOff
            ' The only condition is equality on PileCutOffID; no other column filters the rows and
            ' no order is imposed.
            Dim strQuery As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, which gives a uniqueidentifier
                ' parameter for the @PileCutOffID placeholder in the text.
                cmSelect.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    ' Created inside the Using block, so it exists only if the command and adapter
                    ' were built.
                    dtTable = New clsDBPileCutOff.clsDtPileCutOff
                    ' Loads one row when the ID exists and leaves the table empty when it does
                    ' not, so callers check Rows.Count rather than wait for an exception.
                    daAdapter.Fill(dtTable)
                End Using
            End Using

            Return dtTable

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts pass straight through, as in the other methods.
            Throw
        Catch exp As Exception
            ' All other errors are wrapped, with the original kept as InnerException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataTable


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataTable of PileCutOff records.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="guidPileCutOffID">Primary key row to return.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal guidPileCutOffID As Guid) _
                                            As clsDBPileCutOff.clsDtPileCutOff
        ' The ID lookup of GetDataTable with a caller-supplied sort added.
        Try
            Dim dtTable As clsDBPileCutOff.clsDtPileCutOff
            ' The ORDER BY text follows the ID filter, so it changes the result only when more
            ' than one row has this PileCutOffID.
            Dim strQuery As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID ORDER BY " & strOrderBy
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' The type is inferred from the Guid, as in GetDataTable.
                cmSelect.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dtTable = New clsDBPileCutOff.clsDtPileCutOff
                    ' Fill handles the connection as described above, and an unknown ID gives an
                    ' empty typed table.
                    daAdapter.Fill(dtTable)
                End Using
            End Using

            Return dtTable

        Catch exp As Threading.ThreadAbortException
            ' Kept separate so an abort is not converted into an ApplicationException.
            Throw
        Catch exp As Exception
            ' Errors, including a malformed strOrderBy, are wrapped here.
            Throw New ApplicationException("clsDBPileCutOff.GetDataTable: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataTableSort


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataSet of PileCutOff records.
    ''' </summary>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <remarks>All rows in the table are returned.</remarks>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) _
                                      As clsDsPileCutOff
        ' Reads the entire table into a typed DataSet; no parameters are accepted, so no filtering
        ' is possible.
        Try
            Dim dsDataset As clsDsPileCutOff
            ' No WHERE clause, so every row of PileCutOff is read, and the result grows with the
            ' table.
            Dim strQuery As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    ' A new set is created on every call, so rows from earlier calls never
                    ' accumulate.
                    dsDataset = New clsDsPileCutOff
                    ' Rows go into the set's table named "PileCutOff". If the set had no table of
                    ' that name, Fill would add an untyped one, so this name must match the typed
                    ' set's table for the typed rows to be filled.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Passes thread aborts through unwrapped.
            Throw
        Catch exp As Exception
            ' Wraps any other failure, keeping the original as InnerException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSet


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return type DataSet of PileCutOff records in a specific order.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <remarks>All rows in the table are returned.</remarks>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                           ByVal scConnection As SqlConnection, _
                                           ByVal stTransaction As SqlTransaction) _
                                            As clsDsPileCutOff
        ' A whole-table read like GetDataSet, ordered by the caller's text.
        Try
            Dim dsDataset As clsDsPileCutOff
            ' strOrderBy is appended as raw SQL after ORDER BY, so it must hold valid column names
            ' of PileCutOff.
            Dim strQuery As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] ORDER BY " & strOrderBy
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dsDataset = New clsDsPileCutOff
                    ' Rows keep the server's ORDER BY sequence inside the "PileCutOff" table of
                    ' the set.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw
        Catch exp As Exception
            ' Wraps other failures, for example an invalid sort column.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSetSort


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataSet of PileCutOff records in a specific order
    ''' matching parameter values.
    ''' Returns all rows if no parameters are provided.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="aspParams">Column equality SqlParameters.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                           As clsDsPileCutOff
        ' The exact-match counterpart of GetDataSetLikeSort: same sort handling, but without the
        ' LIKE branch.
        Try
            ' Empty when no parameters are passed, which gives an ordered read of the whole table.
            Dim aList As New List(Of String)
            Dim strQuery As String
            Dim dsDataset As clsDsPileCutOff

            'Build WHERE clause
            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            ' Unlike the Like variants, every parameter here becomes an = test, strings included,
            ' so "12%" matches only the literal text 12% and not 120.
            For Each pParam As SqlParameter In aspParams
                ' The same '@' requirement as the other ParamArray methods applies.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' Example: "@LocationID" gives "[LocationID] = @LocationID", whatever the type of
                ' its Value.
                aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            If aList.Count > 0 Then
                ' The conditions are ANDed together, so every parameter narrows the result.
                strQuery &= " WHERE " & Join(aList.ToArray, " AND ")
            End If
            ' The sort text is appended after the WHERE clause, even when there is no WHERE.
            strQuery &= " ORDER BY " & strOrderBy

            'Fill Dataset
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' Attaches the same parameter objects named in the text, so every placeholder has
                ' its value.
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dsDataset = New clsDsPileCutOff
                    ' Fills the set's "PileCutOff" table in the requested order.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch exp As Exception
            ' Other errors arrive as ApplicationException with InnerException set.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSetSort


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataSet of PileCutOff records matching parameter values.
    ''' Returns all rows if no parameters are provided.
    ''' </summary>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="aspParams">Column equality SqlParameters.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) _
                                      As clsDsPileCutOff
        ' Exact-match filtering into a typed DataSet with no ordering; for a ParamArray call,
        ' overload resolution picks it over the Guid overload only when the arguments are
        ' SqlParameters.
        Try
            ' One equality condition is collected per parameter.
            Dim aList As New List(Of String)
            Dim strQuery As String
            Dim dsDataset As clsDsPileCutOff

            'Build WHERE clause
            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            ' Every parameter becomes an = test regardless of its value's type, as in the sorted
            ' overload above.
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    ' Names without '@' are refused before any SQL is sent.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' Example: "@PileNumber" holding "12" gives "[PileNumber] = @PileNumber", which
                ' matches only the value 12 exactly.
                aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next
            If aList.Count > 0 Then
                ' With no parameters the WHERE is omitted and all rows are returned.
                strQuery &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Fill Dataset
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' The parameters are moved into this command's collection, which is subject to the
                ' single-owner rule noted in GetDataTableLike.
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dsDataset = New clsDsPileCutOff
                    ' Loads into the "PileCutOff" table of a newly created set.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are.
            Throw
        Catch exp As Exception
            ' Other failures are wrapped with the original kept.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSet


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataSet of PileCutOff records matching parameter values.
    ''' Returns all rows if no parameters are provided.
    ''' </summary>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="aspParams">Column equality SqlParameters.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                           As clsDsPileCutOff
        ' The DataSet form of GetDataTableLike: LIKE for string values, = for the rest, and no
        ' ordering.
        Try
            ' Collects the mixed LIKE and = conditions.
            Dim aList As New List(Of String)
            Dim strQuery As String
            Dim dsDataset As clsDsPileCutOff

            'Build WHERE clause
            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            ' Each parameter is checked and turned into one condition.
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so it reaches the caller rewrapped by the generic
                    ' Catch.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' The .NET type given to Value decides the operator, not the column's type, so
                ' passing "12" as a String yields LIKE even against a numeric column, while the
                ' Integer 12 yields =.
                If TypeOf (pParam.Value) Is String Then
                    ' The caller supplies any wildcards in the value itself; none are added here.
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    ' Guid, numeric, date and null values are compared with =.
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                ' Example: "@TypeOfCut" with "F%" and "@FinalCut" with True give WHERE [TypeOfCut]
                ' LIKE @TypeOfCut AND [FinalCut] = @FinalCut.
                strQuery &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Fill Dataset
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' Binds the objects named in the text so the placeholders resolve.
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dsDataset = New clsDsPileCutOff
                    ' Rows land in the set's "PileCutOff" table.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch exp As Exception
            ' Wraps other errors with the original as InnerException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSetLike


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataSet of PileCutOff records matching parameter values.
    ''' Returns all rows if no parameters are provided.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="aspParams">Column equality SqlParameters.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                           As clsDsPileCutOff
        ' Combines the LIKE filtering of GetDataSetLike with the raw ORDER BY of the Sort methods.
        Try
            Dim aList As New List(Of String)
            Dim strQuery As String
            Dim dsDataset As clsDsPileCutOff

            'Build WHERE clause
            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff]"
            ' One condition per parameter, with the same naming rules as the other ParamArray
            ' methods.
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    ' Rejected names surface to the caller as the InnerException of the outer
                    ' ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                End If
                ' A String gets LIKE, any other type gets =, so "%" alone as a value matches every
                ' non-null value in that column.
                If TypeOf (pParam.Value) Is String Then
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    ' An exact test for values that are not strings.
                    aList.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                ' The conditions are ANDed, so adding parameters can only shrink the result.
                strQuery &= " WHERE " & Join(aList.ToArray, " AND ")
            End If
            ' The sort text follows WHERE; it is raw SQL and must name valid columns.
            strQuery &= " ORDER BY " & strOrderBy

            'Fill Dataset
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' Attaches the filter parameters; the sort text has none.
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dsDataset = New clsDsPileCutOff
                    ' Fills the "PileCutOff" table in the order the server returns.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch exp As Exception
            ' Everything else arrives as a wrapped ApplicationException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSetLikeSort

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Return typed DataSet of PileCutOff records.
    ''' </summary>
    ''' <param name="scConnection">Open SqlConnection.</param>
    ''' <param name="stTransaction">Current SqlTransaction or Nothing.</param>
    ''' <param name="guidPileCutOffID">Primary key row to return.</param>
    ''' -------------------------------------------------------------------------------- 
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal guidPileCutOffID As Guid) _
                                      As clsDsPileCutOff
        ' The DataSet form of GetDataTable: one PileCutOffID, no ordering.
        Try
            Dim dsDataset As clsDsPileCutOff
            ' Filters on PileCutOffID alone.
            Dim strQuery As String = "SELECT [PileCutOffID], [LocationID], [PileNumber], [CutOffLevelAboveSite], [CutOffLevelAbovePlatform], [MarkedLevelOnPile], [ExpectedOffCutLength], [ActualOffCutLength], [ExpectedNActLengthMatch], [MarkedPileNoOnOffCut], [CutOffBy], [CutOffDate], [CreatedDate], [ModifiedDate], [TypeOfCut], [FinalCut], [PlugDepthFromTOL], [Comment] FROM [PileCutOff] WHERE [PileCutOffID] = @PileCutOffID"
            Using cmSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' Bound as a uniqueidentifier inferred from the Guid.
                cmSelect.Parameters.AddWithValue("@PileCutOffID", guidPileCutOffID)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    dsDataset = New clsDsPileCutOff
                    ' The set's "PileCutOff" table gets one row when the ID exists and none
                    ' otherwise.
                    daAdapter.Fill(dsDataset, "PileCutOff")
                End Using
            End Using

            ' Returns the set even when its table is empty, so callers check the row count.
            Return dsDataset

        Catch exp As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch exp As Exception
            ' Other failures are wrapped, with the original exception kept as InnerException.
            Throw New ApplicationException("clsDBPileCutOff.GetDataSet: Error" _
                & " retrieving data from table ""PileCutOff"": " & exp.Message, exp)
        End Try

    End Function 'GetDataSet

End Class 'DigitalPilingSystem.clsDBPileCutOff
