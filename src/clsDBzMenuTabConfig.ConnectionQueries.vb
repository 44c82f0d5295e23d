' Reads rows of the zMenuTabConfig table over a caller-supplied SqlConnection and returns them as
' one typed row, a typed table or a typed data set. Every query selects the same four columns.
' Filtered variants turn each SqlParameter name into a WHERE condition: equality, or LIKE for
' string values in the Like variants. Sort variants append an ORDER BY that ValidateOrderBy checks
' first. Each public method wraps failures in ApplicationException with the original as the inner
' exception, and SqlDataAdapter.Fill opens a closed connection for the call and leaves an open one
' open.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzMenuTabConfig

    ''' <summary>
    ''' Accepts a comma-separated list of terms. Each term must be one allowed column, optionally in
    ''' brackets, optionally followed by ASC or DESC, and anything else throws. For example
    ''' "MenuName desc, [IsActive]" passes, while "MenuName ASC extra" (three words) and "" (no
    ''' words) both throw. A Nothing input fails inside Split. Callers reach this inside their Try,
    ''' so they wrap either failure again.
    ''' </summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' These are exactly the selected columns. A column added to the SELECT cannot be sorted on
        ' until it is listed here too.
        Dim astrColumns() As String = {"MenuID", "MenuConfigID", "MenuName", "IsActive"}

        For Each strTerm As String In strOrderBy.Split(","c)
            ' RemoveEmptyEntries lets several spaces separate column and direction. Only spaces
            ' split words, so a tab inside a term leaves one word that fails the column check.
            Dim astrParts() As String = strTerm.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Brackets are stripped only for the lookup, and the comparison ignores case. The
            ' direction is upper-cased before it is compared, so "desc" is accepted.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 _
                OrElse Not astrColumns.Contains(astrParts(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
                OrElse (astrParts.Length = 2 AndAlso Not {"ASC", "DESC"}.Contains(astrParts(1).ToUpperInvariant())) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
        Next

        ' The caller's text is returned unchanged rather than rebuilt, so whatever passed the
        ' checks is spliced into the SQL verbatim.
        Return strOrderBy

    End Function

    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBzMenuTabConfig.clsDrzMenuTabConfig

        ' Remains Nothing when the query returns no rows.
        Dim drzMenuTabConfig As clsDBzMenuTabConfig.clsDrzMenuTabConfig = Nothing

        Try

            Dim lstParamCnd As New List(Of String)

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spRow As SqlParameter In aspParams
                ' The name serves both as the SQL placeholder and, trimmed, as the column name, so
                ' it must carry the '@' prefix.
                If Not spRow.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                If TypeOf spRow.Value Is String Then
                    ' Trim removes '@' from both ends. A name such as "@MenuName" therefore yields
                    ' the column "[MenuName]" while the placeholder keeps its '@'.
                    lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] LIKE " & spRow.ParameterName)
                Else
                    lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] = " & spRow.ParameterName)
                End If
            Next

            If lstParamCnd.Count > 0 Then
                ' Conditions are joined with AND, so each extra parameter narrows the result.
                strSQL &= " WHERE " & Join(lstParamCnd.ToArray, " AND ")
            End If

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                ' The caller's own parameter objects are added to this command. ADO.NET lets a
                ' parameter belong to only one collection, so passing the same instances to
                ' another call can be rejected.
                sqlCmmd.Parameters.AddRange(aspParams)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Using dtzMenuTabConfig As New clsDtzMenuTabConfig
                        sqlDmmd.Fill(dtzMenuTabConfig)
                        If dtzMenuTabConfig.Rows.Count > 0 Then
                            ' Only the first row is kept, and any further matches are dropped.
                            drzMenuTabConfig = CType(dtzMenuTabConfig.Rows(0), clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            ' Rethrown as is so it is not wrapped in ApplicationException.
            Throw

        Catch ex As Exception
            ' Keeps the original exception as the inner exception so its type and stack survive.
            ' This also catches the missing-'@' ApplicationException thrown above and wraps it.
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

        Return drzMenuTabConfig

    End Function

    ''' <summary>
    ''' Looks up rows by key and returns the first whose MenuID equals the given Guid, or Nothing
    ''' when none does.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidMenuID As Guid) As clsDBzMenuTabConfig.clsDrzMenuTabConfig

        Dim drzMenuTabConfig As clsDBzMenuTabConfig.clsDrzMenuTabConfig = Nothing

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                ' AddWithValue takes the SQL type from the Guid value, so the comparison runs as
                ' uniqueidentifier.
                sqlCmmd.Parameters.AddWithValue("@MenuID", guidMenuID)

                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Using dtzMenuTabConfig As New clsDtzMenuTabConfig
                        sqlDmmd.Fill(dtzMenuTabConfig)
                        If dtzMenuTabConfig.Rows.Count > 0 Then
                            drzMenuTabConfig = CType(dtzMenuTabConfig.Rows(0), clsDrzMenuTabConfig)
                        End If
                    End Using
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

        Return drzMenuTabConfig

    End Function

    ''' <summary>
    ''' Returns every row in no guaranteed order. If the table has no rows the result is empty, not
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    ' Not in a Using block because it is returned. The caller owns the table and
                    ' is responsible for disposing it.
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    ' Returning inside the Using blocks disposes the adapter and command before
                    ' the caller receives the filled table.
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row sorted by the caller's expression. Validation runs while the SQL string is
    ''' built, so a rejected expression throws before any command is created.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality-only filter. String values are compared with "=", so a "%" in them is matched
    ''' literally, unlike in the Like variants.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim lstParamCnd As New List(Of String)

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spRow As SqlParameter In aspParams
                If Not spRow.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                ' A parameter whose value is DBNull produces "= NULL", which matches no rows under
                ' the default ANSI_NULLS setting.
                lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] = " & spRow.ParameterName)
            Next

            If lstParamCnd.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParamCnd.ToArray, " AND ")
            End If

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddRange(aspParams)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Combines the equality filter of the ParamArray GetDataTable with a validated sort.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim lstParamCnd As New List(Of String)

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spRow As SqlParameter In aspParams
                If Not spRow.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] = " & spRow.ParameterName)
            Next

            If lstParamCnd.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParamCnd.ToArray, " AND ")
            End If

            ' Must come after the WHERE clause is appended, since SQL requires ORDER BY to follow
            ' WHERE.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddRange(aspParams)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every matching row as a table, using the same per-parameter LIKE/equality choice as
    ''' GetDataRowLike.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim lstParamCnd As New List(Of String)

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spRow As SqlParameter In aspParams
                If Not spRow.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                ' The choice depends on the runtime type of Value. A String gets LIKE, while any
                ' other type, including DBNull, gets "=".
                If TypeOf spRow.Value Is String Then
                    lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] LIKE " & spRow.ParameterName)
                Else
                    lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] = " & spRow.ParameterName)
                End If
            Next

            If lstParamCnd.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParamCnd.ToArray, " AND ")
            End If

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddRange(aspParams)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Like GetDataTableLike, but appends a validated ORDER BY after the conditions.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim lstParamCnd As New List(Of String)

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spRow As SqlParameter In aspParams
                If Not spRow.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                If TypeOf spRow.Value Is String Then
                    lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] LIKE " & spRow.ParameterName)
                Else
                    lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] = " & spRow.ParameterName)
                End If
            Next

            If lstParamCnd.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParamCnd.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause, for the same reason as in the equality variant.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddRange(aspParams)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a table holding every row whose MenuID equals the Guid, rather than the single row
    ''' GetDataRow returns.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidMenuID As Guid) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddWithValue("@MenuID", guidMenuID)

                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same key filter as the Guid overload of GetDataTable, with the validated ORDER BY appended
    ''' after the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidMenuID As Guid) As clsDBzMenuTabConfig.clsDtzMenuTabConfig

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddWithValue("@MenuID", guidMenuID)

                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dtzMenuTabConfig As New clsDtzMenuTabConfig
                    sqlDmmd.Fill(dtzMenuTabConfig)
                    Return dtzMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns all rows inside a new typed data set instead of a standalone table.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDszMenuTabConfig

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dszMenuTabConfig As New clsDszMenuTabConfig
                    ' Passing the table name makes Fill load the rows into the set's table of that
                    ' name, and Fill adds such a table if the set lacks one. Filling by name
                    ' rather than into the default table keeps the rows under "zMenuTabConfig".
                    sqlDmmd.Fill(dszMenuTabConfig, "zMenuTabConfig")
                    Return dszMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same as GetDataSet, but sorted by the validated expression.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDszMenuTabConfig

        Try

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dszMenuTabConfig As New clsDszMenuTabConfig
                    sqlDmmd.Fill(dszMenuTabConfig, "zMenuTabConfig")
                    Return dszMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the equality-filtered rows in a typed data set, built the same way as the ParamArray
    ''' GetDataTable.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDszMenuTabConfig

        Try

            Dim lstParamCnd As New List(Of String)

            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spRow As SqlParameter In aspParams
                If Not spRow.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                ' Every parameter becomes an equality condition here, whatever its value type.
                lstParamCnd.Add("[" & spRow.ParameterName.Trim("@"c) & "] = " & spRow.ParameterName)
            Next

            If lstParamCnd.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParamCnd.ToArray, " AND ")
            End If

            Using sqlCmmd As New SqlCommand(strSQL, scConnection)
                sqlCmmd.Parameters.AddRange(aspParams)
                Using sqlDmmd As New SqlDataAdapter(sqlCmmd)
                    Dim dszMenuTabConfig As New clsDszMenuTabConfig
                    ' Loads into the named table, as in the unfiltered GetDataSet.
                    sqlDmmd.Fill(dszMenuTabConfig, "zMenuTabConfig")
                    Return dszMenuTabConfig
                End Using
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & ex.Message, ex)

        End Try

    End Function

End Class
