' Reads rows of the Pipe table through a connection and transaction supplied by the caller, and
' returns them either in a typed clsDtPipe table or in a typed clsDsPipe set under the table name
' Pipe. Every method sends the same fixed fifteen-column SELECT. They differ only in how the WHERE
' and ORDER BY parts are added: by a single PipeID, by a WHERE built from the names of
' caller-supplied SqlParameters joined with AND, or by a sort text that must pass a column-list
' pattern before it is appended. Filter values always travel as parameters. Column names and sort
' text are pasted into the command, which is why both are checked against patterns first. Each
' method disposes its command and adapter but leaves the connection and transaction to the caller,
' rethrows a thread abort as is, and wraps any other error in an ApplicationException.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPipe

#Region "Methods - Public"

#Region "Select"

#Region "GetDataTable"

    ''' <summary>
    ''' Builds a filtered and sorted query into a clsDtPipe. Each parameter's name, without its '@',
    ''' becomes a column name. String values are matched with LIKE and all other values with '='.
    ''' With no parameters the whole table is read, still sorted.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe

        Try

            Dim lstWhere As New List(Of String)
            Dim sqlParam As SqlParameter

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            For Each sqlParam In aspParams
                ' The '@' test gives a clearer message for the common mistake, and the pattern
                ' then limits the name to letters, digits and underscores. That matters because
                ' the name is pasted into the SQL as a column name inside brackets, so "@Heat No"
                ' or "@x];DROP" is refused before any command is built.
                If Not sqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                If Not Regex.IsMatch(sqlParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & sqlParam.ParameterName)
                If TypeOf sqlParam.Value Is String Then
                    ' The string value is used as a LIKE pattern, so its wildcards apply. For
                    ' example, @HeatNo = "H12%" gives "[HeatNo] LIKE @HeatNo" and matches every
                    ' heat number starting with H12. A value with no wildcards acts as an equality
                    ' match.
                    lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    ' Non-string values, including numbers, Guids, dates and DBNull, fall here
                    ' because only the String type is tested.
                    lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next
            ' For @HeatNo = "A%" and @PipeDiameter = 500 the command gains " WHERE [HeatNo] LIKE
            ' @HeatNo AND [PipeDiameter] = @PipeDiameter". An empty array adds no WHERE at all.
            If lstWhere.Count > 0 Then strCmd &= " WHERE " & String.Join(" AND ", lstWhere.ToArray)
            ' The sort text is pasted into the command, so only column names with an optional
            ' ASC or DESC, separated by commas, pass. "[PipeNumber] DESC, [Length]" is accepted, while quotes,
            ' semicolons, dashes or parentheses are refused. An empty string fails the pattern and
            ' Nothing makes IsMatch throw; either way the Catch below wraps the error.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' ORDER BY is appended after the WHERE, as SQL requires, and only once the sort text
            ' has passed the pattern check.
            strCmd &= " ORDER BY " & strOrderBy

            ' The transaction may be Nothing. If one is given it must belong to scConnection, and
            ' a connection with a pending transaction needs it set on the command or execution
            ' fails.
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are attached. An instance can sit in only
                ' one parameter collection at a time, so each call needs fresh parameter objects
                ' rather than ones already given to another command.
                cmdSql.Parameters.AddRange(aspParams)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim dt As New clsDtPipe
                    ' Fill opens the connection if it is closed and restores that state
                    ' afterwards. Rows are loaded into the typed table, and an empty result gives
                    ' an empty table rather than an error.
                    sdaData.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            ' A thread abort is passed on unchanged so it is not hidden inside the
            ' ApplicationException below.
            Throw

        Catch ex As Exception
            ' This also wraps the ApplicationExceptions thrown by the name and sort checks above,
            ' so callers see the check's text after the prefix and can read the first error
            ' through InnerException.
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the single Pipe row whose PipeID matches into a clsDtPipe. An unknown ID yields an
    ''' empty table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeID As Guid) As clsDtPipe

        Try

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
            "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
            "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                ' uniqueidentifier and compared without any string conversion.
                cmdSql.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim dt As New clsDtPipe
                    sdaData.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same lookup by PipeID as GetDataTable, with a caller-supplied ORDER BY. The sort is checked
    ''' with the same pattern as the other sorted methods.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeID As Guid) As clsDtPipe

        Try

            ' The sort text is checked before the command string exists, so a rejected sort never
            ' reaches the server. Empty or Nothing fails here and is wrapped by the Catch.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
            "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
            "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID ORDER BY " & strOrderBy
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim dt As New clsDtPipe
                    sdaData.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "GetDataSet"

    ''' <summary>
    ''' Reads the entire Pipe table, unfiltered and unsorted, into a clsDsPipe. Row order is
    ''' whatever the server returns.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPipe

        Try

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
            "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
            "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    ' The source name "Pipe" maps the result onto the data set's table of that
                    ' name, so callers find the rows under Tables("Pipe").
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table into a clsDsPipe, ordered by the caller's sort text after it passes
    ''' the pattern check.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPipe

        Try

            ' The pattern accepts plain or bracketed names, dotted qualifiers and an optional ASC
            ' or DESC per item, case-insensitive, so "dbo.[Pipe].[Length] desc, PipeNumber"
            ' passes. Because \w+ also matches digits, a position such as "2" passes and sorts by
            ' the second selected column, PipeNumber.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] ORDER BY " & strOrderBy
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' The parameter overload of GetDataSet builds the WHERE from parameter names like the LIKE
    ''' variants, but every condition uses '=', so a string such as "H12%" is compared literally.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim lstWhere As New List(Of String)
            Dim sqlParam As SqlParameter

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                If Not Regex.IsMatch(sqlParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & sqlParam.ParameterName)
                ' Unlike the LIKE methods, there is no type test here. Every parameter, string or
                ' not, yields "[Column] = @Column".
                lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next
            ' With no parameters the query has no WHERE and returns every row, matching the
            ' unfiltered GetDataSet.
            If lstWhere.Count > 0 Then strCmd &= " WHERE " & String.Join(" AND ", lstWhere.ToArray)
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddRange(aspParams)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter from parameter names plus a validated ORDER BY, loaded into a clsDsPipe
    ''' under the table name Pipe.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim lstWhere As New List(Of String)
            Dim sqlParam As SqlParameter

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                If Not Regex.IsMatch(sqlParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & sqlParam.ParameterName)
                lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then strCmd &= " WHERE " & String.Join(" AND ", lstWhere.ToArray)
            ' The sort check runs after the parameter names are validated, so a bad parameter name
            ' is reported before a bad sort text.
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            strCmd &= " ORDER BY " & strOrderBy

            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddRange(aspParams)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters by parameter names with LIKE for string values and '=' for the rest, unsorted, into
    ''' a clsDsPipe.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim lstWhere As New List(Of String)
            Dim sqlParam As SqlParameter

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                If Not Regex.IsMatch(sqlParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & sqlParam.ParameterName)
                ' DBNull and Nothing are not Strings, so those values take the '=' branch.
                If TypeOf sqlParam.Value Is String Then
                    lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then strCmd &= " WHERE " & String.Join(" AND ", lstWhere.ToArray)
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddRange(aspParams)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' The data-set form of GetDataTableLikeSort: LIKE for string values, '=' otherwise, then the
    ''' validated sort, loaded under the table name Pipe.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim lstWhere As New List(Of String)
            Dim sqlParam As SqlParameter

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                If Not Regex.IsMatch(sqlParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & sqlParam.ParameterName)
                If TypeOf sqlParam.Value Is String Then
                    lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then strCmd &= " WHERE " & String.Join(" AND ", lstWhere.ToArray)
            ' For @ConnoteNo = "C-%" and sort "[ProductionDate] DESC", the final text ends "WHERE
            ' [ConnoteNo] LIKE @ConnoteNo ORDER BY [ProductionDate] DESC".
            If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            strCmd &= " ORDER BY " & strOrderBy

            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddRange(aspParams)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the row with the given PipeID into a clsDsPipe. It sends the same command as GetRecord
    ''' with a Guid, but reports errors under the GetDataSet prefix.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeID As Guid) As clsDsPipe

        Try

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
        "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
        "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "GetRecord"

    ''' <summary>
    ''' Loads one Pipe row by PipeID into a clsDsPipe under the table name Pipe. The result is a
    ''' data set, not a single row, so callers read it from Tables("Pipe").
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeID As Guid) As clsDsPipe

        Try

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
            "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
            "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    ' A PipeID with no match leaves the Pipe table empty instead of raising an
                    ' error, so callers must check the row count.
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' The parameter overload of GetRecord is equality-only. Despite the name, nothing limits the
    ''' result to one row: filters that match several rows return all of them, and no parameters
    ''' return the whole table.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim lstWhere As New List(Of String)
            Dim sqlParam As SqlParameter

            Dim strCmd As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], " & _
                "[PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], " & _
                "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlParam.ParameterName)
                If Not Regex.IsMatch(sqlParam.ParameterName, "^@\w+$") Then Throw New ApplicationException("Invalid parameter name. Parameter: " & sqlParam.ParameterName)
                lstWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next
            ' Each name has already passed the pattern check, so only bracketed word-character
            ' column names reach this WHERE text.
            If lstWhere.Count > 0 Then strCmd &= " WHERE " & String.Join(" AND ", lstWhere.ToArray)

            Using cmdSql As New SqlCommand(strCmd, scConnection, stTransaction)
                cmdSql.Parameters.AddRange(aspParams)
                Using sdaData As New SqlDataAdapter(cmdSql)
                    Dim ds As New clsDsPipe
                    sdaData.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The prefix names GetRecord, so errors from either GetRecord overload read the same,
            ' and the original error stays available as InnerException.
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try

    End Function

#End Region


#End Region

#End Region

End Class
