' Reads rows of the Pipe table into a clsDtPipe table or a clsDsPipe data set, and every method
' uses the same fifteen-column SELECT. Each method builds its SQL text, runs it through a
' SqlDataAdapter on the caller's connection and returns the filled object. The filter variants
' turn each caller-supplied SqlParameter into a condition on the column that has the parameter's
' name, and join the conditions with AND. The Like variants compare string values with LIKE, and
' the Guid variants filter on PipeID only. The sort variants check the ORDER BY text against one
' shared pattern before appending it. Every error except a thread abort is rethrown as an
' ApplicationException that wraps the original.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPipe

    ''' <summary>
    ''' Returns the matching Pipe rows as a clsDtPipe. Each parameter is one filter, and the column
    ''' comes from the parameter's own name. With no parameters the query has no WHERE clause and
    ''' every row comes back.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            Dim strParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Only the parameter name and a fixed operator go into the SQL text. The value travels
            ' as a parameter, so wildcard characters in a string value reach LIKE unchanged.
            For Each sp As SqlParameter In aspParams
                ' The name is used both as the placeholder in the SQL and, without its '@', as the
                ' column name. Without the leading '@', the placeholder would not match the
                ' parameter added to the command.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' A String value gets LIKE and any other value gets '='. For example, @HeatNo =
                ' "H12%" and @Length = 12.0 give " WHERE [HeatNo] LIKE @HeatNo AND [Length] =
                ' @Length". A value of Nothing is not a String, so it takes the '=' branch.
                If TypeOf sp.Value Is String Then
                    ' Trim removes every '@' at both ends, so "@HeatNo" becomes the column
                    ' "[HeatNo]".
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' An empty list adds nothing here, which avoids a dangling " WHERE ".
            If strParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached to this command's collection. A
                ' SqlParameter can belong to only one collection at a time, so each call needs new
                ' parameter instances.
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Dim dt As New clsDtPipe
                    ' Fill opens the connection if it is closed and closes it again afterwards. A
                    ' connection that was already open stays open. When no row matches, the table
                    ' comes back empty rather than Nothing.
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As ThreadAbortException
            ' A thread abort is rethrown as it is, so it is not wrapped in the
            ' ApplicationException below.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is added to the
            ' new text so callers see the cause.
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like GetDataTableLike, with an optional ORDER BY appended after the WHERE clause.
    ''' Nothing or blank sort text returns rows in whatever order the server chooses.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            Dim strParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                If TypeOf sp.Value Is String Then
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' The WHERE clause is added before ORDER BY because SQL requires that order of
            ' clauses.
            If strParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            End If

            ' Only column names with an optional ASC or DESC, separated by commas, pass, e.g.
            ' "[PipeNumber] DESC, [HeatNo]". Quotes, semicolons and comment dashes are refused
            ' before the text is joined into the SQL.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Empty or whitespace-only text passes the pattern above because the whole list is
            ' optional. This check then keeps it from producing a bare " ORDER BY ". Nothing skips
            ' both checks.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Dim dt As New clsDtPipe
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Pipe rows whose PipeID equals the given Guid. The result is an empty table when
    ''' none match.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidPipeID As Guid) As clsDtPipe
        Try
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cmd As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so @PipeID is sent as a
                ' uniqueidentifier.
                cmd.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using da As New SqlDataAdapter(cmd)
                    Dim dt As New clsDtPipe
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup by PipeID as GetDataTable, with the sort text validated and appended after the
    ''' fixed WHERE clause.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPipeID As Guid) As clsDtPipe
        Try
            ' The sort text is checked before any SQL is built, so an invalid value fails without
            ' touching the connection. It still reaches the outer Catch and is wrapped there.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using da As New SqlDataAdapter(cmd)
                    Dim dt As New clsDtPipe
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of Pipe in a clsDsPipe, with no filter and no sort.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPipe
        Try
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    ' The named Fill overload writes the rows into the data set's table called
                    ' "Pipe" and creates that table if the data set lacks it. The other data set
                    ' methods below use the same name.
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from every GetDataSet overload share this message prefix, so the inner
            ' exception is what tells the overloads apart.
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all Pipe rows in a clsDsPipe, ordered by the validated sort text when it is not
    ''' blank.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPipe
        Try
            ' Accepts the same comma-separated list of plain or bracketed column names, each
            ' optionally followed by ASC or DESC, as the other sort methods. The match ignores
            ' case, so "desc" passes as well.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters a clsDsPipe on exact equality for every parameter, strings included. The Like
    ''' variants below differ only in using LIKE for string values.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe
        Try
            Dim strParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Because strings are compared with '=' here, @HeatNo = "H12%" matches only a
                ' HeatNo that literally contains the '%' character.
                strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If strParams.Count > 0 Then
                ' Conditions are joined with AND, so each extra parameter narrows the result
                ' further. Duplicate column names would repeat the same condition.
                strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filtering as in the overload above, followed by the optional validated ORDER BY.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe
        Try
            Dim strParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If strParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            End If

            ' Validation runs after the WHERE text is built, but before any command exists. A
            ' rejected sort therefore runs no query.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlCommand(strSQL, scConnection)
                ' Only the parameters passed in are attached. The sort text adds no placeholders,
                ' so the parameter list and the SQL still agree.
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data set version of GetDataTableLike, with the same rules for operators, parameter names and
    ''' an empty parameter list.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe
        Try
            Dim strParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The operator is chosen from the runtime type of Value, not from DbType. A number
                ' passed as text therefore gets LIKE.
                If TypeOf sp.Value Is String Then
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If strParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data set version of GetDataTableLikeSort. It filters with LIKE or '=' per parameter and then
    ''' appends the validated ORDER BY after the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe
        Try
            Dim strParams As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                If TypeOf sp.Value Is String Then
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If strParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            End If

            ' The same pattern as in the other sort methods. Quoted names, semicolons and comment
            ' dashes fail it, and the failure becomes an ApplicationException.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the Pipe rows with the given PipeID in a clsDsPipe. When nothing matches, the data
    ''' set's "Pipe" table holds no rows.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidPipeID As Guid) As clsDsPipe
        Try
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' PipeID lookup into a clsDsPipe, with the optional validated sort appended after the fixed
    ''' WHERE clause.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPipeID As Guid) As clsDsPipe
        Try
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            ' Whitespace-only sort text has passed the pattern, and this trim test leaves it out
            ' of the SQL.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same SQL and fill as GetDataSet(scConnection, guidPipeID), so both return the same
    ''' rows. Only the method name in the error message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidPipeID As Guid) As clsDsPipe
        Try
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cmd As New SqlCommand(strSQL, scConnection)
                ' The Guid is the only value sent, so callers cannot widen this lookup with extra
                ' filters.
                cmd.Parameters.AddWithValue("@PipeID", guidPipeID)
                Using da As New SqlDataAdapter(cmd)
                    Dim ds As New clsDsPipe
                    da.Fill(ds, "Pipe")
                    Return ds
                End Using
            End Using
        Catch ex As ThreadAbortException
            ' As in the other methods, a thread abort passes through unwrapped while any other
            ' error gets the GetRecord prefix below.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
    End Function

End Class
