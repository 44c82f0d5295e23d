Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBmManufactoryRecord

     ''' <summary>
     ''' Checks that a sort expression holds only column names, separators and sort directions.
     ''' </summary>
    Private Shared Function IsSafeOrderBy(ByVal strOrderBy As String) As Boolean
        ' Nothing is accepted without running the regex, which would throw on a null input. The
        ' pattern also accepts the empty string and allows a comma-separated list of plain,
        ' bracketed or dotted column names, each with an optional ASC or DESC; \w includes
        ' Unicode letters. For example, "[ConnoteNo] DESC, MDRReference" passes, while any quote,
        ' parenthesis, semicolon, dash or other word fails the check.
        Return strOrderBy Is Nothing OrElse Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$")
    End Function


     ''' <summary>
     ''' Populates a record of the 'mManufactoryRecord' table.
     ''' </summary>
     ''' <param name="aspParams">Filter parameters with which to retrieve the data row if multiple rows are found.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDrmManufactoryRecord object representing the record, or Nothing if no record was found.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrmManufactoryRecord
        ' Stays Nothing when no row matches. When several rows match, only the first is returned,
        ' and because the query has no ORDER BY, the server decides which row is first.
        Dim r As clsDrmManufactoryRecord = Nothing

        Try

            Dim aryConditions As New List(Of String)
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each p As SqlParameter In aspParams
                ' The parameter name serves both as the SQL placeholder and, without its '@', as
                ' the column name, so it must start with '@'. This exception is raised inside the
                ' Try, so callers receive it as the inner exception of the ApplicationException
                ' built in the Catch.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If

                ' Trim strips '@' from both ends, so "@ConnoteNo" becomes "[ConnoteNo] =
                ' @ConnoteNo". The parameter name must therefore be spelled exactly like a column
                ' of mManufactoryRecord.
                aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            ' With no parameters no WHERE clause is added, and the whole table is read.
            If aryConditions.Count > 0 Then
                strSqlCommand &= " WHERE " & Join(aryConditions.ToArray(), " AND ")
            End If

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    ' A SqlParameter can belong to only one parameter collection at a time, and
                    ' these objects stay attached to this command's collection. Pass new parameter
                    ' objects on every call rather than reusing them.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        Using objStruct As New clsDtmManufactoryRecord
                            objAdapter.Fill(objStruct)

                            If objStruct.Rows.Count > 0 Then
                                ' The cast works only if clsDtmManufactoryRecord produces rows of
                                ' type clsDrmManufactoryRecord. Any other row type fails here and
                                ' is reported through the Catch.
                                r = DirectCast(objStruct.Rows(0), clsDrmManufactoryRecord)
                            End If

                        End Using ' objStruct
                    End Using ' objAdapter
                End Using ' objCommand
                ' If anything throws before this line, End Using still closes the connection.
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged so that the general handler below does not wrap it
            ' in an ApplicationException.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return r

    End Function


     ''' <summary>
     ''' Populates a record of the 'mManufactoryRecord' table.
     ''' </summary>
     ''' <param name="aspParams">Filter parameters with which to retrieve the data row if multiple rows are found. String parameters will be evaluated using the SQL 'LIKE' operator.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDrmManufactoryRecord object representing the record, or Nothing if no record was found.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrmManufactoryRecord
        ' Apart from the LIKE matching, this follows the same rules as the exact-match GetDataRow:
        ' Nothing when no row matches, otherwise the first row in server order.
        Dim r As clsDrmManufactoryRecord = Nothing

        Try

            Dim aryConditions As New List(Of String)
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If

                ' Only values typed as String use LIKE, so any wildcards must be in the value
                ' itself. For example, "AB%" on @ConnoteNo matches every ConnoteNo starting with
                ' AB, while "AB" alone behaves like an exact match. Nothing, DBNull and non-string
                ' values use '=', and under the default ANSI_NULLS setting an '=' comparison with
                ' NULL matches no row.
                If TypeOf p.Value Is String Then
                    aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If aryConditions.Count > 0 Then
                strSqlCommand &= " WHERE " & Join(aryConditions.ToArray(), " AND ")
            End If

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        Using objStruct As New clsDtmManufactoryRecord
                            objAdapter.Fill(objStruct)

                            If objStruct.Rows.Count > 0 Then
                                r = DirectCast(objStruct.Rows(0), clsDrmManufactoryRecord)
                            End If

                        End Using ' objStruct
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return r

    End Function


     ''' <summary>
     ''' Populates a record of the 'mManufactoryRecord' table.
     ''' </summary>
     ''' <param name="guidManufactureRecordID">Primary key value identifying the record.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDrmManufactoryRecord object representing the record, or Nothing if no record was found.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Overloads Function GetDataRow(ByVal guidManufactureRecordID As System.Guid) As clsDrmManufactoryRecord
        ' Stays Nothing when no row has this ManufactureRecordID.
        Dim r As clsDrmManufactoryRecord = Nothing

        Try

            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    ' AddWithValue infers a uniqueidentifier parameter from the Guid.
                    objCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        Using objStruct As New clsDtmManufactoryRecord
                            objAdapter.Fill(objStruct)

                            If objStruct.Rows.Count > 0 Then
                                r = DirectCast(objStruct.Rows(0), clsDrmManufactoryRecord)
                            End If

                        End Using ' objStruct
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return r

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records.
     ''' </summary>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTable() As clsDtmManufactoryRecord
        ' Every path that reaches the Return assigns t, because any failure before Fill leaves
        ' through the Catch.
        Dim t As clsDtmManufactoryRecord

        Try
            ' With no WHERE and no ORDER BY, every row is returned in whatever order the server
            ' chooses.
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records.
     ''' </summary>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String) _
            As clsDtmManufactoryRecord

        Dim t As clsDtmManufactoryRecord

        Try
            ' The sort expression is pasted into the SQL text, so it is checked before any
            ' connection opens. A rejected expression is raised inside the Try and arrives wrapped
            ' by the Catch below.
            If Not IsSafeOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            If Len(Trim(strOrderBy)) > 0 Then strSqlCommand &= " ORDER BY " & strOrderBy

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records.
     ''' </summary>
     ''' <param name="aspParams">Filter parameters by which to search the table.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTable( _
            ByVal ParamArray aspParams() As SqlParameter) _
            As clsDtmManufactoryRecord

        ' A call with no arguments binds to the parameterless GetDataTable overload rather than
        ' this one, because Visual Basic prefers an overload that needs no ParamArray expansion.
        ' When no row matches, the result is an empty table, not Nothing.
        Dim t As clsDtmManufactoryRecord

        Try

            Dim aryConditions As New List(Of String)
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each p As SqlParameter In aspParams
                ' The same '@' rule applies as in GetDataRow, since the name doubles as
                ' placeholder and column.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If

                aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            If aryConditions.Count > 0 Then
                ' The conditions are joined with AND, so every parameter must match. For example,
                ' "@ConnoteNo" and "@MDRReference" give "[ConnoteNo] = @ConnoteNo AND
                ' [MDRReference] = @MDRReference".
                strSqlCommand &= " WHERE " & Join(aryConditions.ToArray(), " AND ")
            End If

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    ' As in GetDataRow, each parameter object can be attached to only one command,
                    ' so do not reuse it across calls.
                    objCommand.Parameters.AddRange(aspParams)

                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records.
     ''' </summary>
     ''' <param name="aspParams">Filter parameters by which to search the table.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlParameter) _
            As clsDtmManufactoryRecord

        ' A call with only a sort expression binds to the single-argument GetDataTableSort, for
        ' the same ParamArray reason as GetDataTable.
        Dim t As clsDtmManufactoryRecord

        Try

            Dim aryConditions As New List(Of String)
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If

                aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            If aryConditions.Count > 0 Then
                strSqlCommand &= " WHERE " & Join(aryConditions.ToArray(), " AND ")
            End If

            ' The sort check runs before any connection opens, so a rejected expression never
            ' reaches the server.
            If Not IsSafeOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' ORDER BY must follow the WHERE clause, which is why it is appended only after all
            ' conditions are joined.
            If Len(Trim(strOrderBy)) > 0 Then strSqlCommand &= " ORDER BY " & strOrderBy

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    objCommand.Parameters.AddRange(aspParams)

                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records. The table will be filtered based on the parameters provided, with string parameters evaluated using the SQL 'LIKE' operator.
     ''' </summary>
     ''' <param name="aspParams">Filter parameters by which to search the table. String parameters will be evaluated using the SQL 'LIKE' operator.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTableLike( _
            ByVal ParamArray aspParams() As SqlParameter) _
            As clsDtmManufactoryRecord

        ' The result is an empty table rather than Nothing when no row matches.
        Dim t As clsDtmManufactoryRecord

        Try

            Dim aryConditions As New List(Of String)
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If

                ' The LIKE rules are the same as in GetDataRowLike: wildcards come from string
                ' values, and every other value, including Nothing and DBNull, is compared with
                ' '='.
                If TypeOf p.Value Is String Then
                    aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If aryConditions.Count > 0 Then
                ' A mix of types gives mixed operators. For example, a string @ConnoteNo and a
                ' Guid @ManufactureRecordID give "[ConnoteNo] LIKE @ConnoteNo AND
                ' [ManufactureRecordID] = @ManufactureRecordID".
                strSqlCommand &= " WHERE " & Join(aryConditions.ToArray(), " AND ")
            End If

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    objCommand.Parameters.AddRange(aspParams)

                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records. The table will be filtered based on the parameters provided, with string parameters evaluated using the SQL 'LIKE' operator.
     ''' </summary>
     ''' <param name="aspParams">Filter parameters by which to search the table. String parameters will be evaluated using the SQL 'LIKE' operator.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlParameter) _
            As clsDtmManufactoryRecord

        ' This combines the LIKE filtering of GetDataTableLike with the sort check of
        ' GetDataTableSort.
        Dim t As clsDtmManufactoryRecord

        Try

            Dim aryConditions As New List(Of String)
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If

                If TypeOf p.Value Is String Then
                    aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    aryConditions.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If aryConditions.Count > 0 Then
                strSqlCommand &= " WHERE " & Join(aryConditions.ToArray(), " AND ")
            End If

            ' This check comes after the conditions are built but still before the connection
            ' opens, so an invalid sort expression throws even when the filters are valid.
            If Not IsSafeOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' ORDER BY has to follow the WHERE clause in the SQL text.
            If Len(Trim(strOrderBy)) > 0 Then strSqlCommand &= " ORDER BY " & strOrderBy

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    objCommand.Parameters.AddRange(aspParams)

                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records.
     ''' </summary>
     ''' <param name="guidManufactureRecordID">Primary key value identifying the record.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTable(ByVal guidManufactureRecordID As System.Guid) As clsDtmManufactoryRecord
        ' The result holds only the rows with this ManufactureRecordID. An unknown key yields an
        ' empty table, whereas GetDataRow returns Nothing in that case.
        Dim t As clsDtmManufactoryRecord

        Try
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    objCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


     ''' <summary>
     ''' Populates a data table of 'mManufactoryRecord' table records.
     ''' </summary>
     ''' <param name="guidManufactureRecordID">Primary key value identifying the record.</param>
     ''' <returns>a clsDBmManufactoryRecord.clsDtmManufactoryRecord object populated with the selection of records.</returns>
     ''' <exception cref="System.ApplicationException">The database reported an error.</exception>
     ''' <remarks>Throws a <see cref="System.ApplicationException"/> when a database error occurs.</remarks>
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal guidManufactureRecordID As System.Guid) _
            As clsDtmManufactoryRecord

        Dim t As clsDtmManufactoryRecord

        Try
            ' The sort expression is checked before the SQL text is built, so nothing unchecked is
            ' ever concatenated into the query.
            If Not IsSafeOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' The key condition stays parameterised; only the validated sort expression is
            ' concatenated.
            Dim strSqlCommand As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"
            If Len(Trim(strOrderBy)) > 0 Then strSqlCommand &= " ORDER BY " & strOrderBy

            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSqlCommand, objConnection)
                    objCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                    Using objAdapter As New SqlDataAdapter(objCommand)
                        t = New clsDtmManufactoryRecord
                        objAdapter.Fill(t)
                    End Using ' objAdapter
                End Using ' objCommand
                objConnection.Close()
            End Using ' objConnection

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return t

    End Function


End Class
