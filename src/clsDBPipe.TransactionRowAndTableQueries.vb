' Reads rows of the Pipe table through SqlClient by starting from one fixed SELECT of fifteen
' columns and, in most methods, appending a WHERE clause built from the caller's parameter names.
' The sort variants also append an ORDER BY that must first pass IsValidPipeOrderBy against the
' whitelist of those same fifteen columns. Results come back in one of three shapes: the typed
' dataset clsDsPipe, a single clsDrPipe row (the first row fetched, or Nothing), or a whole
' clsDtPipe table. The caller supplies the connection and, for every method except GetRecord and
' GetRecordLike, the transaction the command runs in; no method here commits it or disposes it.
' Each method lets ThreadAbortException pass unchanged and wraps any other failure in an
' ApplicationException that keeps the original as its inner exception.
Option Strict On
Option Explicit On

Imports System
Imports System.Data.SqlClient

Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports System.Text.RegularExpressions


Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

Partial Friend NotInheritable Class clsDBPipe

#Region "Select Functions"
    ''' <summary>
    ''' Each parameter becomes one equality test named after itself, and all tests are joined with
    ''' AND; with no parameters, every row in Pipe is returned. The command is given no transaction.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                ' The column name is derived by stripping '@' from the parameter name, so a name
                ' without it would leave the SQL placeholder and the parameter out of step; Trim
                ' also strips '@' from the end of the name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, a parameter named "@HeatNo" adds "[HeatNo] = @HeatNo"; only its
                ' value travels as a parameter, while its name becomes part of the SQL text.
                slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slWhere.Count > 0 Then
                ' Two parameters @HeatNo and @CoilNo give " WHERE [HeatNo] = @HeatNo AND [CoilNo]
                ' = @CoilNo"; when the list is empty, no WHERE is written at all.
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The caller's own SqlParameter objects are attached here, so the same objects
                ' must not already belong to another command's parameter collection.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipe
                    ' Filling under the table name "Pipe" puts the rows into the typed dataset's
                    ' Pipe table; Fill opens a closed connection for the call and closes it again
                    ' afterwards.
                    sdaAdapter.Fill(dsDataSet, "Pipe")
                    Return dsDataSet
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            ' Without this clause, the general handler below would wrap a thread abort in an
            ' ApplicationException.
            Throw
        Catch excError As Exception
            ' The message names the method and the table, and the original exception is kept as
            ' the inner exception so that SqlException details survive.
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

    End Function

    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a String value selects LIKE; Guids, dates, numbers, DBNull and Nothing all
                ' fall through to an equality test.
                If TypeOf spParam.Value Is String Then
                    slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slWhere.Count > 0 Then
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipe
                    sdaAdapter.Fill(dsDataSet, "Pipe")
                    Return dsDataSet
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' This overload applies no filter and returns whichever row the server sends first, which has
    ''' no defined order without ORDER BY. It returns Nothing when the table is empty.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As clsDrPipe

        Dim drReturn As clsDrPipe = Nothing
        Try

            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The returned row belongs to this table instance, which is created here for
                    ' the single call and disposed when the block ends.
                    Using dtDataTable As New clsDtPipe
                        sdaAdapter.Fill(dtDataTable)
                        ' The cast depends on clsDtPipe producing rows of type clsDrPipe; if it
                        ' does not, the InvalidCastException is wrapped by the handler below.
                        If dtDataTable.Rows.Count > 0 Then drReturn = CType(dtDataTable.Rows(0), clsDrPipe)
                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' scCommand

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

        ' drReturn keeps its initial Nothing whenever Fill returned no rows.
        Return drReturn

    End Function

    ''' <summary>
    ''' The WHERE clause is built exactly as in GetRecord, but the command runs inside the given
    ''' transaction and only the first matching row is returned. Any further matches are dropped,
    ''' and Nothing is returned when nothing matches.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDrPipe

        Dim drReturn As clsDrPipe = Nothing
        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slWhere.Count > 0 Then
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipe
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then drReturn = CType(dtDataTable.Rows(0), clsDrPipe)
                    End Using
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' This is the single-row form of the LIKE search: String values use LIKE and all other values
    ''' use equality. It returns the first match, or Nothing when there is none.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDrPipe

        Dim drReturn As clsDrPipe = Nothing
        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A parameter whose Value is Nothing is not a String, so it is compared with "=".
                If TypeOf spParam.Value Is String Then
                    slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slWhere.Count > 0 Then
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipe
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then drReturn = CType(dtDataTable.Rows(0), clsDrPipe)
                    End Using
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' The filter on PipeID is fixed, so no parameter-name checks are needed here. The method
    ''' returns the first row with that ID, or Nothing when none exists.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal guidPipeID As Guid) As clsDrPipe

        Dim drReturn As clsDrPipe = Nothing
        Try

            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' AddWithValue infers the parameter's SQL type from the .NET type of guidPipeID.
                scCommand.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtPipe
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then drReturn = CType(dtDataTable.Rows(0), clsDrPipe)
                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' scCommand

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Returns every Pipe row as a new clsDtPipe, in no guaranteed order.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction) As clsDtPipe

        ' dtReturn is left unassigned here; the Try block either assigns it or throws, so the
        ' Return below never runs without a table.
        Dim dtReturn As clsDtPipe
        Try

            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDtPipe
                    sdaAdapter.Fill(dtReturn)
                End Using ' sdaAdapter
            End Using ' scCommand

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try
        Return dtReturn

    End Function

    ''' <summary>
    ''' Because ORDER BY text cannot be passed as a parameter, strOrderBy is spliced into the SQL,
    ''' and it is accepted only if IsValidPipeOrderBy approves it. For example, "[Length] DESC,
    ''' PipeNumber" passes, while "Length; X" fails.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction) As clsDtPipe

        Dim dtReturn As clsDtPipe
        Try
            ' This check sits inside the Try, so the invalid-sort ApplicationException is caught
            ' by the general handler and rewrapped with the GetDataTable prefix; callers see it as
            ' the inner exception.
            If Not IsValidPipeOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New clsDtPipe
                    sdaAdapter.Fill(dtReturn)
                End Using ' sdaAdapter
            End Using ' scCommand

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try
        Return dtReturn

    End Function

    ''' <summary>
    ''' This returns every row matching all of the equality conditions, built the same way as in
    ''' GetRecord but run inside the given transaction.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slWhere.Count > 0 Then
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtReturn As New clsDtPipe
                    sdaAdapter.Fill(dtReturn)
                    ' Returning from inside the Using blocks still disposes the adapter and the
                    ' command before control leaves the method; the returned table itself is not
                    ' disposed.
                    Return dtReturn
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' The WHERE clause is built first and the ORDER BY is appended after it, because SQL requires
    ''' that order; the parameter-name checks therefore run before the sort check.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slWhere.Count > 0 Then
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If
            ' A bad sort string is reported only after every parameter name has passed its '@'
            ' check.
            If Not IsValidPipeOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' For example, @HeatNo with "ProductionDate DESC" yields "... FROM [Pipe] WHERE
            ' [HeatNo] = @HeatNo ORDER BY ProductionDate DESC".
            strSql &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtReturn As New clsDtPipe
                    sdaAdapter.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' This is the table-returning form of the LIKE search: String values use LIKE and all other
    ''' values use equality. It returns every matching row.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            Dim slWhere As New List(Of String)
            Dim strSql As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slWhere.Count > 0 Then
                strSql &= " WHERE " & Join(slWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtReturn As New clsDtPipe
                    sdaAdapter.Fill(dtReturn)
                    Return dtReturn
                End Using
            End Using

        Catch thrException As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & excError.Message, excError)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' These are the only column names IsValidPipeOrderBy accepts, and they mirror the SELECT list
    ''' above; a column added to the SELECT cannot be sorted on until it is added here as well.
    ''' </summary>
    Private Shared ReadOnly astrPipeSortColumns() As String = {"PipeID", "PipeNumber", "ConnoteNo", "HeatNo", "CoilNo", "PipeDiameter", "WallThickness", "Length", "Remark", "CoatingLength", "DrivingBands", "ProductionDate", "ManufacturedBy", "CreatedDate", "ModifiedDate"}

    ''' <summary>
    ''' The string is split on commas, and every term must be a single column name, bare or in
    ''' square brackets, optionally followed by ASC or DESC, with surrounding whitespace allowed. An
    ''' empty string yields one empty term and fails, and so does a trailing comma such as
    ''' "PipeID,".
    ''' </summary>
    Private Shared Function IsValidPipeOrderBy(ByVal strOrderBy As String) As Boolean
        ' Nothing is reported invalid without further checks.
        If strOrderBy Is Nothing Then Return False
        For Each strTerm As String In strOrderBy.Split(","c)
            ' \w allows only letters, digits and underscores, so bracketed names containing
            ' spaces, schema-qualified names and expressions all fail. Group 1 captures a
            ' bracketed name and group 2 a bare one.
            Dim mMatch As Match = Regex.Match(strTerm, "^\s*(?:\[(\w+)\]|(\w+))(?:\s+(?:ASC|DESC))?\s*$", RegexOptions.IgnoreCase)
            If Not mMatch.Success Then Return False
            ' Exactly one of the two alternatives can match, so whichever group succeeded holds
            ' the column name.
            Dim strColumn As String = If(mMatch.Groups(1).Success, mMatch.Groups(1).Value, mMatch.Groups(2).Value)
            ' The comparison ignores case, so "[pipeid] asc" is accepted as PipeID.
            If Not Array.Exists(astrPipeSortColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase)) Then Return False
        Next
        ' True is reached only when every comma-separated term has passed both the pattern and the
        ' whitelist check.
        Return True
    End Function

End Class
