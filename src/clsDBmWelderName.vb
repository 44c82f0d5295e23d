' Provides shared (static) helpers that insert, update and read rows of the mWelderName table,
' whose columns are WelderName and SortOrder. Most operations come in three forms: one opens and
' closes its own connection from mdlDeclaration.g_strConnectionString, one runs on an already
' opened connection from the caller, and one also enlists a caller's transaction. The
' SqlParameter-array variants take column names from parameter names, so a parameter called
' "@SortOrder" targets the [SortOrder] column. Reads fill a new clsDtmWelderName through a
' SqlDataAdapter and return either that table or its first row cast to clsDrmWelderName. Every
' error except a thread abort is rethrown as an ApplicationException carrying the method name, the
' table name and the original exception as the inner exception.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBmWelderName

    ''' <summary>
    ''' Uses its own short-lived connection, so the insert commits on its own and cannot join a
    ''' transaction the caller holds; use the transaction overload to group it with other writes.
    ''' </summary>
    Public Shared Sub Insert(ByVal strWelderName As String, ByVal shtSortOrder As Short?)
        Try
            Dim strSqlCmd As String = _
                "INSERT INTO [mWelderName] ([WelderName], [SortOrder])" & _
                " VALUES (@WelderName, @SortOrder)"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    ' No size is given, so SqlClient sizes the NVarChar parameter from the length
                    ' of the string passed in.
                    scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    ' A Short? with no value boxes to Nothing, and SqlClient treats a Nothing
                    ' value as an unsupplied parameter rather than NULL, so DBNull.Value is set
                    ' explicitly to store NULL in SortOrder.
                    If Not shtSortOrder.HasValue Then
                        scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                    Else
                        ' Boxing a Short? that has a value yields the plain Short, so for example
                        ' 5 is sent as SmallInt 5.
                        scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                    End If
                    ' The affected-row count is ignored; a duplicate key or other constraint
                    ' failure arrives as a SqlException and is wrapped by the handler below.
                    scmCmd.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that the general handler below does not turn a thread abort
            ' into an ApplicationException.
            Throw
        Catch ex As Exception
            ' The message names the method and the table, and the original exception stays
            ' attached as InnerException for its details and stack trace.
            Throw New ApplicationException("clsDBmWelderName.Insert: Error inserting record to table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The caller must have opened scConnection already; this method neither opens nor closes it.
    ''' If that connection has a pending local transaction, SqlClient refuses a command without one,
    ''' so the transaction overload must be used instead.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal strWelderName As String, ByVal shtSortOrder As Short?)
        Try
            Dim strSqlCmd As String = _
                "INSERT INTO [mWelderName] ([WelderName], [SortOrder])" & _
                " VALUES (@WelderName, @SortOrder)"
            Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                If Not shtSortOrder.HasValue Then
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If
                scmCmd.ExecuteNonQuery()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Insert: Error inserting record to table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The command is enlisted in stTransaction, which must belong to scConnection; committing or
    ''' rolling back is left entirely to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWelderName As String, ByVal shtSortOrder As Short?)
        Try
            Dim strSqlCmd As String = _
                "INSERT INTO [mWelderName] ([WelderName], [SortOrder])" & _
                " VALUES (@WelderName, @SortOrder)"
            Using scmCmd As New SqlCommand(strSqlCmd, scConnection, stTransaction)
                scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                If Not shtSortOrder.HasValue Then
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If
                scmCmd.ExecuteNonQuery()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Insert: Error inserting record to table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets SortOrder on every row whose WelderName equals the key; if no row matches, zero rows
    ''' change and no error is raised. The key column itself cannot be changed by this overload.
    ''' </summary>
    Public Shared Sub Update(ByVal strWelderName As String, ByVal shtSortOrder As Short?)
        Try
            Dim strSqlCmd As String = _
                "UPDATE [mWelderName] SET [SortOrder] = @SortOrder" & _
                " WHERE [WelderName] = @WelderName"

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    ' Passing a Short? without a value clears SortOrder to NULL, for the same
                    ' boxing reason as in Insert.
                    If Not shtSortOrder.HasValue Then
                        scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                    Else
                        scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                    End If
                    scmCmd.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Update: Error updating record in table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates arbitrary columns of the rows matching strWelderName, with each caller parameter
    ''' naming both the column and its placeholder.
    ''' </summary>
    Public Shared Sub Update(ByVal strWelderName As String, ByVal ParamArray aspParams() As SqlParameter)
        Dim aliFields As New List(Of String)
        Try
            For Each spPrm As SqlParameter In aspParams
                ' The leading "@" is required because the same name is used unchanged as the SQL
                ' placeholder.
                If Not spPrm.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spPrm.ParameterName)
                ' For example, "@SortOrder" becomes "[SortOrder] = @SortOrder"; TrimStart removes
                ' every leading "@" but no others.
                aliFields.Add("[" & spPrm.ParameterName.TrimStart("@"c) & "] = " & spPrm.ParameterName)
            Next
            ' With no parameters the SET list is empty and the server rejects the statement, so
            ' callers must pass at least one parameter.
            Dim strSqlCmd As String = _
                "UPDATE [mWelderName] SET " & String.Join(", ", aliFields.ToArray()) & _
                " WHERE [WelderName] = @WelderName"

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                    ' The key parameter is added first, and the caller's parameters are then
                    ' attached with whatever types and values the caller gave them.
                    scmCmd.Parameters.AddRange(aspParams)
                    scmCmd.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Update: Error updating record in table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same update as the first SortOrder overload, but on the caller's already opened connection,
    ''' which is left open.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal strWelderName As String, ByVal shtSortOrder As Short?)
        Try
            Dim strSqlCmd As String = _
                "UPDATE [mWelderName] SET [SortOrder] = @SortOrder" & _
                " WHERE [WelderName] = @WelderName"

            Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                If Not shtSortOrder.HasValue Then
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If
                scmCmd.ExecuteNonQuery()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Update: Error updating record in table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same dynamic column update as the ParamArray overload above, but on the caller's open
    ''' connection without a transaction.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal strWelderName As String, ByVal ParamArray aspParams() As SqlParameter)
        Dim aliFields As New List(Of String)
        Try
            For Each spPrm As SqlParameter In aspParams
                If Not spPrm.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spPrm.ParameterName)
                aliFields.Add("[" & spPrm.ParameterName.TrimStart("@"c) & "] = " & spPrm.ParameterName)
            Next
            Dim strSqlCmd As String = _
                "UPDATE [mWelderName] SET " & String.Join(", ", aliFields.ToArray()) & _
                " WHERE [WelderName] = @WelderName"

            Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                scmCmd.Parameters.AddRange(aspParams)
                scmCmd.ExecuteNonQuery()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Update: Error updating record in table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both the connection and the transaction come from the caller, so the change becomes
    ''' permanent only when the caller commits.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWelderName As String, ByVal shtSortOrder As Short?)
        Try
            Dim strSqlCmd As String = _
                "UPDATE [mWelderName] SET [SortOrder] = @SortOrder" & _
                " WHERE [WelderName] = @WelderName"

            Using scmCmd As New SqlCommand(strSqlCmd, scConnection, stTransaction)
                scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                If Not shtSortOrder.HasValue Then
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    scmCmd.Parameters.Add("@SortOrder", SqlDbType.SmallInt).Value = shtSortOrder
                End If
                scmCmd.ExecuteNonQuery()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Update: Error updating record in table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A dynamic SET list built from the parameter names, run inside the caller's transaction on
    ''' the caller's connection.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWelderName As String, ByVal ParamArray aspParams() As SqlParameter)
        Dim aliFields As New List(Of String)
        Try
            For Each spPrm As SqlParameter In aspParams
                If Not spPrm.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spPrm.ParameterName)
                aliFields.Add("[" & spPrm.ParameterName.TrimStart("@"c) & "] = " & spPrm.ParameterName)
            Next
            Dim strSqlCmd As String = _
                "UPDATE [mWelderName] SET " & String.Join(", ", aliFields.ToArray()) & _
                " WHERE [WelderName] = @WelderName"

            Using scmCmd As New SqlCommand(strSqlCmd, scConnection, stTransaction)
                scmCmd.Parameters.Add("@WelderName", SqlDbType.NVarChar).Value = strWelderName
                scmCmd.Parameters.AddRange(aspParams)
                scmCmd.ExecuteNonQuery()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Update: Error updating record in table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole table and keeps only the first row. Without an ORDER BY, SQL does not define
    ''' which row comes first. Returns Nothing when the table is empty.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrmWelderName
        Dim drmWelderName As clsDrmWelderName = Nothing
        Try
            Dim strSqlCmd As String = _
                "SELECT [WelderName], [SortOrder]" & _
                " FROM [mWelderName]"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmCmd)
                        Using dtmWelderName As New clsDtmWelderName()
                            sdaAdapter.Fill(dtmWelderName)
                            ' The DirectCast relies on clsDtmWelderName producing clsDrmWelderName
                            ' rows; any other row type would raise an InvalidCastException, which
                            ' is then wrapped below.
                            If dtmWelderName.Rows.Count > 0 Then drmWelderName = DirectCast(dtmWelderName.Rows(0), clsDrmWelderName)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return drmWelderName
    End Function

    ''' <summary>
    ''' The parameters become equality conditions joined with AND; with no parameters there is no
    ''' WHERE clause, so the result is the same as the parameterless overload.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrmWelderName
        Dim drmWelderName As clsDrmWelderName = Nothing
        Try
            Dim aliFields As New List(Of String)
            Dim strSqlCmd As String = _
                "SELECT [WelderName], [SortOrder]" & _
                " FROM [mWelderName]"

            For Each spPrm As SqlParameter In aspParams
                If Not spPrm.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spPrm.ParameterName)
                ' Trim strips "@" from both ends of the name, so "@WelderName" yields the column
                ' [WelderName].
                aliFields.Add("[" & spPrm.ParameterName.Trim("@"c) & "] = " & spPrm.ParameterName)
            Next
            ' A parameter whose value is DBNull produces "= NULL", which under the server's
            ' default ANSI_NULLS setting matches no rows.
            If aliFields.Count > 0 Then
                ' Example: strSqlCmd &= " WHERE [FieldA] = @FieldA AND [FieldB] = @FieldB"
                strSqlCmd &= " WHERE " & Join(aliFields.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    ' The parameters are bound only after the text is built, and their names must
                    ' match the placeholders generated above.
                    scmCmd.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmCmd)
                        Using dtmWelderName As New clsDtmWelderName()
                            sdaAdapter.Fill(dtmWelderName)
                            If dtmWelderName.Rows.Count > 0 Then drmWelderName = DirectCast(dtmWelderName.Rows(0), clsDrmWelderName)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return drmWelderName
    End Function

    ''' <summary>
    ''' Like GetDataRow with parameters, except that string values are matched with LIKE, so callers
    ''' can supply wildcards.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrmWelderName
        Dim drmWelderName As clsDrmWelderName = Nothing
        Try
            Dim aliFields As New List(Of String)
            Dim strSqlCmd As String = _
                "SELECT [WelderName], [SortOrder]" & _
                " FROM [mWelderName]"

            For Each spPrm As SqlParameter In aspParams
                If Not spPrm.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spPrm.ParameterName)
                ' The choice depends on the runtime type of Value. A string such as "A%" matches
                ' names beginning with A, and a string without % or _ behaves much like equality.
                ' A DBNull or numeric value falls through to "=".
                If TypeOf spPrm.Value Is String Then
                    aliFields.Add("[" & spPrm.ParameterName.Trim("@"c) & "] LIKE " & spPrm.ParameterName)
                Else
                    aliFields.Add("[" & spPrm.ParameterName.Trim("@"c) & "] = " & spPrm.ParameterName)
                End If
            Next
            If aliFields.Count > 0 Then
                ' Example: strSqlCmd &= " WHERE [FieldA] = @FieldA AND [FieldB] = @FieldB"
                strSqlCmd &= " WHERE " & Join(aliFields.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    scmCmd.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scmCmd)
                        Using dtmWelderName As New clsDtmWelderName()
                            sdaAdapter.Fill(dtmWelderName)
                            ' Only the first row is returned even when the pattern matches several
                            ' rows, and their order is not defined.
                            If dtmWelderName.Rows.Count > 0 Then drmWelderName = DirectCast(dtmWelderName.Rows(0), clsDrmWelderName)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return drmWelderName
    End Function

    ''' <summary>
    ''' Looks up a single name. AddWithValue infers an NVarChar parameter from the String argument.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal strWelderName As String) As clsDrmWelderName
        Dim drmWelderName As clsDrmWelderName = Nothing
        Try
            Dim strSqlCmd As String = _
                "SELECT [WelderName], [SortOrder]" & _
                " FROM [mWelderName]" & _
                " WHERE [WelderName] = @WelderName"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    scmCmd.Parameters.AddWithValue("@WelderName", strWelderName)

                    Using sdaAdapter As New SqlDataAdapter(scmCmd)
                        Using dtmWelderName As New clsDtmWelderName()
                            sdaAdapter.Fill(dtmWelderName)
                            ' If the table holds duplicate names, only the first row the server
                            ' returns is used.
                            If dtmWelderName.Rows.Count > 0 Then drmWelderName = DirectCast(dtmWelderName.Rows(0), clsDrmWelderName)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataRow: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return drmWelderName
    End Function

    ''' <summary>
    ''' Returns every row in a new table on each call; the caller owns the table. When no rows
    ''' exist, the result is an empty table rather than Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable() As clsDtmWelderName
        Dim dtmWelderName As clsDtmWelderName
        Try
            Dim strSqlCmd As String = _
                "SELECT [WelderName], [SortOrder]" & _
                " FROM [mWelderName]"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmCmd)
                        ' The table is created outside any Using block, so it survives the
                        ' disposal of the adapter and can be returned.
                        dtmWelderName = New clsDtmWelderName()
                        sdaAdapter.Fill(dtmWelderName)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmWelderName
    End Function

    ''' <summary>
    ''' Returns every row, ordered by a caller-supplied ORDER BY list that is checked before use.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtmWelderName
        Dim dtmWelderName As clsDtmWelderName
        Try
            ' The pattern admits only a comma-separated list of plain or bracketed, optionally
            ' dotted column names, each with an optional COLLATE name and ASC or DESC, so
            ' "[SortOrder], [WelderName] DESC" passes, while anything with a quote, semicolon,
            ' parenthesis, dash or other extra words is rejected before any connection is opened. The text
            ' is still spliced straight into ORDER BY, so it must name real columns.
            Dim strSortItem As String = "(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+COLLATE\s+\w+)?(\s+(ASC|DESC))?"
            ' The pattern is anchored at both ends, so the whole string must consist of sort
            ' items; IgnoreCase lets asc, desc and collate pass in any letter case.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*" & strSortItem & "\s*(,\s*" & strSortItem & "\s*)*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' For example, "[SortOrder] DESC" yields "SELECT [WelderName], [SortOrder] FROM
            ' [mWelderName] ORDER BY [SortOrder] DESC".
            Dim strSqlCmd As String = _
                "SELECT [WelderName], [SortOrder]" & _
                " FROM [mWelderName]" & _
                " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scmCmd As New SqlCommand(strSqlCmd, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scmCmd)
                        dtmWelderName = New clsDtmWelderName()
                        ' A column name that passes the pattern but does not exist fails here as a
                        ' SqlException, which is then wrapped as an ApplicationException.
                        sdaAdapter.Fill(dtmWelderName)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmWelderName
    End Function

End Class
