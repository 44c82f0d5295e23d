' Reads rows of the Pipe table into either the typed table clsDtPipe or the dataset clsDsPipe. The
' rows can be all rows, the rows for one PipeID, or the rows that match SqlParameters whose names
' also serve as column names. Each public function builds one SELECT over the same fifteen
' columns. It may add a WHERE clause joined with AND and an ORDER BY that CheckOrderBy produces,
' then opens a connection from g_strConnectionString, fills a new result object through a
' SqlDataAdapter and returns it. A sort string reaches the SQL text only after CheckOrderBy maps
' it onto m_astrPipeColumns, so that list and the SELECT lists must name the same columns.
' Failures other than thread aborts come back as an ApplicationException that carries the original
' exception as its inner exception.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBPipe


    ''' <summary>
    ''' Get rows from the Pipe table as a clsDtPipe.
    ''' </summary>
    ''' <param name="aspParams">A list of SqlParameters each representing one member of the WHERE clause</param>
    ''' <returns>A typed DataTable</returns>
    ''' <remarks>"LIKE" is and "=" are used accordingly</remarks>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe

        ' Every exception raised inside this block reaches the general Catch below and is wrapped
        ' in another ApplicationException that adds the table context. This includes the
        ' missing-'@' ApplicationException that the loop throws.
        Try

            ' Holds one predicate per parameter. An empty ParamArray leaves it empty, so no WHERE
            ' clause is added and every row of Pipe is returned.
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Process the ByVal ParamArray arguments given
            For Each p As SqlParameter In aspParams
                ' The column name comes from the parameter name, so a name without '@' cannot
                ' serve as both a column and a placeholder. An unset ParameterName, which
                ' SqlParameter reports as an empty string, also fails here.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    ' The choice follows the runtime type of Value. A String gives LIKE, so any %
                    ' or _ in the value acts as a pattern. Numbers, Guids, dates and DBNull give
                    ' an exact match. Example: @PipeNumber = "P1%" with @Length = 12 gives
                    ' [PipeNumber] LIKE @PipeNumber AND [Length] = @Length.
                    If TypeOf (p.Value) Is String Then
                        ' Trim strips '@' from both ends, so "@HeatNo" becomes the bracketed
                        ' column [HeatNo], and the untrimmed name stays as the placeholder that is
                        ' bound below.
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                End If

            Next
            ' Join puts AND between the predicates, so a row must meet every condition. With one
            ' parameter the clause is just that predicate.
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    ' The caller's own SqlParameter objects are attached here, so their names must
                    ' match the placeholders written above exactly. Values travel as parameters,
                    ' not as SQL text.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtPipe
                        ' Fill loads the result rows into the typed table. When nothing matches,
                        ' the table comes back empty rather than Nothing.
                        sqlAdapter.Fill(dtReturn)
                        ' The result is set by assigning to the function name. The Using blocks
                        ' then dispose of the adapter, command and connection on the way out.
                        GetDataTableLike = dtReturn
                    End Using
                End Using
                ' Reached only when Fill succeeds. If Fill throws, End Using still closes the
                ' connection through Dispose.
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, so the runtime's abort handling sees the
            ' original exception type.
            Throw
        Catch ex As Exception
            ' Wraps every other failure with the table name and the original message, and keeps
            ' the original as InnerException so its stack trace survives.
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Get rows from the Pipe table as a clsDtPipe.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order</param>
    ''' <param name="aspParams">A list of SqlParameters each representing one member of the WHERE clause</param>
    ''' <returns>A typed DataTable</returns>
    ''' <remarks>"LIKE" is and "=" are used accordingly</remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe

        ' Builds the same String-means-LIKE predicates as GetDataTableLike, then appends a checked
        ' ORDER BY after the WHERE clause.
        Try

            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Process the ByVal ParamArray arguments given
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    If TypeOf (p.Value) Is String Then
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                End If

            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' CheckOrderBy runs before any connection is opened, so an invalid sort string throws
            ' ArgumentException, the Catch below wraps it, and no query is sent. An empty sort
            ' string yields ORDER BY (SELECT NULL), which leaves row order to the server.
            strSQL += " ORDER BY " & CheckOrderBy(strOrderBy)

            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    ' The parameters are bound only after the full SQL text, including ORDER BY,
                    ' is final.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtPipe
                        sqlAdapter.Fill(dtReturn)
                        GetDataTableLikeSort = dtReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a row from the Pipe table as a clsDtPipe.
    ''' </summary>
    ''' <param name="guidPipeID">Nhận vào Pipe ID - Primary Key.</param>
    ''' <returns>clsDtPipe</returns>
    Public Shared Function GetDataTable(ByVal guidPipeID As System.Guid) As clsDtPipe
        Try
            ' PipeID is the only filter and is sent as @PipeID. AddWithValue infers the SQL type
            ' from the Guid argument.
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddWithValue("@PipeID", guidPipeID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtPipe
                        ' Fills the typed table with the rows whose PipeID equals the argument.
                        ' With no match it returns an empty table, not an error.
                        sqlAdapter.Fill(dtReturn)
                        GetDataTable = dtReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Gets a row from the Pipe table as a clsDtPipe.
    ''' </summary>
    ''' <param name="guidPipeID">Nhận vào Pipe ID - Primary Key.</param>
    ''' <param name="strOrderBy">Sắp xếp.</param>
    ''' <returns>clsDtPipe</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidPipeID As System.Guid) As clsDtPipe
        Try
            ' The sort expression joins the SQL text only after CheckOrderBy has rewritten it to
            ' known column names. The id still travels as a parameter, and the ORDER BY applies to
            ' whatever rows that id matches.
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID ORDER BY " & CheckOrderBy(strOrderBy)
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddWithValue("@PipeID", guidPipeID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dtReturn As New clsDtPipe
                        sqlAdapter.Fill(dtReturn)
                        GetDataTableSort = dtReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Get rows from the Pipe table as a DataSet.
    ''' </summary>
    ''' <returns>A clsDsPipe object</returns>
    Public Shared Function GetDataSet() As clsDsPipe
        Try
            ' There is no WHERE clause, so every row of Pipe is loaded.
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        ' Passing the name "Pipe" to Fill puts the rows into the dataset table of
                        ' that name, and the adapter creates that table if clsDsPipe lacks it.
                        ' Callers therefore find the rows under "Pipe".
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSet = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Get rows from the Pipe table as a DataSet.
    ''' </summary>
    ''' <returns>A clsDsPipe object</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPipe
        Try
            ' Runs the same unfiltered query as GetDataSet, ordered by the checked sort
            ' expression. A bad sort string throws before the connection opens.
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] ORDER BY " & CheckOrderBy(strOrderBy)
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSetSort = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Get rows from the Pipe table as a DataSet.
    ''' </summary>
    ''' <param name="aspParams">A list of SqlParameters each representing one member of the WHERE clause</param>
    ''' <returns>A clsDsPipe object</returns>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            ' Unlike the Like variants, this overload writes '=' for every parameter, whatever the
            ' value's type.
            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Process the ByVal ParamArray arguments given
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    ' Because only '=' is used, a String value containing % is compared literally.
                    ' Use GetDataSetLike for patterns.
                    listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If

            Next
            ' An empty ParamArray adds no WHERE, so this overload then behaves like the
            ' parameterless GetDataSet.
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSet = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Get rows from the Pipe table as a DataSet.
    ''' </summary>
    ''' <param name="aspParams">A list of SqlParameters each representing one member of the WHERE clause</param>
    ''' <returns>A clsDsPipe object</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Process the ByVal ParamArray arguments given
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    ' Writes exact-match predicates as GetDataSet does. The ORDER BY is appended
                    ' after the WHERE clause below.
                    listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If

            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' ORDER BY must follow WHERE in the SQL text, so it is appended only once the
            ' predicates are joined.
            strSQL += " ORDER BY " & CheckOrderBy(strOrderBy)

            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSetSort = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Get rows from the Pipe table as a DataSet.
    ''' </summary>
    ''' <param name="aspParams">A list of SqlParameters each representing one member of the WHERE clause</param>
    ''' <returns>A clsDsPipe object</returns>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Process the ByVal ParamArray arguments given
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    ' Applies the same String-means-LIKE rule as GetDataTableLike, but fills the
                    ' dataset's Pipe table instead of a standalone typed table.
                    If TypeOf (p.Value) Is String Then
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                End If

            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        ' Rows land in the dataset table named "Pipe", as in the other dataset
                        ' overloads.
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSetLike = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Get rows from the Pipe table as a DataSet.
    ''' </summary>
    ''' <param name="aspParams">A list of SqlParameters each representing one member of the WHERE clause</param>
    ''' <returns>A clsDsPipe object</returns>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe

        Try

            Dim listWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Process the ByVal ParamArray arguments given
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                Else
                    If TypeOf (p.Value) Is String Then
                        ' A String value produces LIKE here too, so a caller wanting an exact text
                        ' match must pass a value without wildcards.
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        listWhere.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                End If

            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' The sort is appended last, after the optional WHERE, so the clauses keep SQL order
            ' whether or not any parameters were given.
            strSQL += " ORDER BY " & CheckOrderBy(strOrderBy)

            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSetLikeSort = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Gets a row from the Pipe table as a DataSet.
    ''' </summary>
    ''' <param name="guidPipeID">Nhận vào Pipe ID - Primary Key.</param>
    ''' <returns>clsDsPipe</returns>
    Public Shared Function GetDataSet(ByVal guidPipeID As System.Guid) As clsDsPipe
        Try
            ' A Guid argument can only bind to this overload, because a Guid cannot be passed as a
            ' SqlParameter in the ParamArray version.
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                sqlConnect.Open()
                Using sqlCommand As New SqlCommand(strSQL, sqlConnect)
                    sqlCommand.Parameters.AddWithValue("@PipeID", guidPipeID)
                    Using sqlAdapter As New SqlDataAdapter(sqlCommand)
                        Dim dsReturn As New clsDsPipe
                        ' Fills the dataset's Pipe table with the rows for that id. With no match
                        ' the table is empty.
                        sqlAdapter.Fill(dsReturn, "Pipe")
                        GetDataSet = dsReturn
                    End Using
                End Using
                sqlConnect.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Lists the canonical spellings of the sortable columns, in the same order as the SELECT
    ''' lists. CheckOrderBy copies names from here, so a column added to the queries becomes
    ''' sortable only once it is also added to this list.
    ''' </summary>
    Private Shared ReadOnly m_astrPipeColumns() As String = {"PipeID", "PipeNumber", "ConnoteNo", "HeatNo", "CoilNo", "PipeDiameter", "WallThickness", "Length", "Remark", "CoatingLength", "DrivingBands", "ProductionDate", "ManufacturedBy", "CreatedDate", "ModifiedDate"}

    ''' <summary>
    ''' Accepts only sort orders made of Pipe columns, each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' A null or empty sort order means no particular order and yields a neutral sort
        ' expression, without any of the checks below.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        ' Each comma-separated item becomes one validated sort key, kept in the caller's order.
        Dim listOrder As New List(Of String)
        For Each strItem As String In strOrderBy.Split(","c)
            ' A Nothing separator array splits on whitespace, and RemoveEmptyEntries drops runs of
            ' spaces, so " HeatNo   DESC " gives two parts. An empty item, such as the one after
            ' the trailing comma in "HeatNo,", gives none and is rejected below.
            Dim astrParts() As String = strItem.Split(CType(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries)
            ' Accepts only "column" or "column direction". Three or more words, such as an
            ' expression or extra keywords, are rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(0)
            ' Removes one pair of surrounding brackets, so [Length] and Length are treated alike.
            ' "[]" becomes an empty name, which then fails the lookup.
            If strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            Dim strName As String = strColumn
            ' The lookup ignores case with ordinal comparison, so heatno matches HeatNo. Any name
            ' not in the list leaves intIndex at -1.
            Dim intIndex As Integer = Array.FindIndex(m_astrPipeColumns, Function(c) String.Equals(c, strName, StringComparison.OrdinalIgnoreCase))
            If intIndex < 0 Then
                Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            End If
            ' The output uses the list's spelling in brackets rather than the caller's text, so
            ' only known column names reach the SQL.
            Dim strOut As String = "[" & m_astrPipeColumns(intIndex) & "]"
            ' The direction is optional. Without it the server's default ascending order applies,
            ' and any word other than ASC or DESC is rejected.
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strOut &= " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strOut &= " DESC"
                Else
                    Throw New ArgumentException("Invalid sort order: " & strOrderBy)
                End If
            End If
            listOrder.Add(strOut)
        Next
        ' Example: "heatno desc, [Length]" returns "[HeatNo] DESC, [Length]".
        Return Join(listOrder.ToArray, ", ")
    End Function


End Class
