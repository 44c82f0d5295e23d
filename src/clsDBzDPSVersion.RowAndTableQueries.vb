Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsDBzDPSVersion

#Region " Select "

    ''' <summary>
    ''' Get matching record from table "zDPSVersion".
    ''' </summary>
    ''' <returns>DataRow populated with record. DataRow = Nothing if no matching record found.</returns>
    Public Shared Function GetDataRow(ByVal intDPSVersionID As Integer) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDrzDPSVersion

        Dim drRecord As clsDBzDPSVersion.clsDrzDPSVersion = Nothing
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                ' Opened before the adapter runs; Fill leaves an already open connection open, so
                ' the Using block is what closes it.
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    sqlcmd.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)

                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        Using dtRecords As New clsDtzDPSVersion

                            ' Fill matches result columns to table columns by name, so the
                            ' selected column names must stay in line with clsDtzDPSVersion.
                            sqlDataAdapter.Fill(dtRecords)

                            If dtRecords.Rows.Count > 0 Then
                                ' Only the first row is used. The cast succeeds only if
                                ' clsDtzDPSVersion creates its rows as clsDrzDPSVersion. The row
                                ' keeps its values after the table is disposed at End Using,
                                ' because disposing a DataTable does not clear its rows.
                                drRecord = CType(dtRecords.Rows(0), clsDrzDPSVersion)
                            End If

                        End Using
                    End Using
                End Using
                ' End Using would also close the connection. If anything above throws, this line
                ' is skipped and the Using block still releases the connection.
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            ' Caught first so a thread abort passes up as itself; without this the general handler
            ' below would wrap it in an ApplicationException.
            Throw

        Catch ex As Exception
            ' Any other failure, such as a failed open or a rejected statement, is rethrown as an
            ' ApplicationException naming this method, with the original kept as InnerException.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        ' Nothing when no record has this ID.
        Return drRecord

    End Function


    ''' <summary>
    '''  Get all records from table "zDPSVersion".
    ''' </summary>
    ''' <returns>DataTable containing the records.</returns>
    Public Shared Function GetDataTable() _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        ' A new table is created on every call, so callers never share results.
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function


    ''' <summary>
    '''  Get all records from table "zDPSVersion" specifying sort order.
    ''' </summary>
    ''' <returns>DataTable containing the records.</returns>
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function


    ''' <summary>
    '''  Get matching records from table "zDPSVersion" specifying the filter parameters.
    ''' </summary>
    ''' <returns>DataTable containing the records.</returns>
    Public Shared Function GetDataTable( _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim colWhere As New List(Of String)
        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement (without "ORDER BY" clause).
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Add the WHERE clauses.
            For Each Par As SqlParameter In aspParams
                ' Each parameter name doubles as the column name, so "@IsActive" produces
                ' "[IsActive] = @IsActive". A name without the leading '@' throws here, inside the
                ' Try, so the caller receives it wrapped by the general handler below.
                If Not Par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Par.ParameterName)
                Else
                    colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] = " & Par.ParameterName)
                End If
            Next
            ' Conditions are joined with AND, so a record must match every parameter. With no
            ' parameters no WHERE clause is added and all records are returned.
            If colWhere.Count > 0 Then strSQL &= " WHERE " & Join(colWhere.ToArray, " AND ")

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function


    ''' <summary>
    '''  Get matching records from table "zDPSVersion" with a specified sort order.
    ''' </summary>
    ''' <returns>DataTable containing the records.</returns>
    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim colWhere As New List(Of String)
        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement (without "ORDER BY" clause).
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Add the WHERE clauses.
            For Each Par As SqlParameter In aspParams
                ' Same naming rule as the unsorted filter: the parameter name without its '@' is
                ' taken as the column name.
                If Not Par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Par.ParameterName)
                Else
                    colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] = " & Par.ParameterName)
                End If
            Next
            ' The ORDER BY clause is added only after the WHERE clause is complete, as SQL
            ' requires that order.
            If colWhere.Count > 0 Then strSQL &= " WHERE " & Join(colWhere.ToArray, " AND ")

            ' Add the "ORDER BY" clause.
            strSQL &= String.Concat(" ORDER BY ", ValidateOrderBy(strOrderBy))

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function


    ''' <summary>
    '''  Get matching records from table "zDPSVersion" using LIKE comparison for all string fields.
    ''' </summary>
    ''' <returns>DataTable containing the records.</returns>
    Public Shared Function GetDataTableLike( _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim colWhere As New List(Of String)
        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement (without "ORDER BY" clause).
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Add the WHERE clauses.
            For Each Par As SqlParameter In aspParams
                If Not Par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Par.ParameterName)
                Else
                    ' String values are compared with LIKE, so the caller supplies any wildcards,
                    ' such as "%". Every other value, including DBNull, uses "="; under SQL
                    ' Server's default null handling "= NULL" matches no rows.
                    If TypeOf Par.Value Is String Then
                        colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] LIKE " & Par.ParameterName)
                    Else
                        colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] = " & Par.ParameterName)
                    End If
                End If
            Next
            If colWhere.Count > 0 Then strSQL &= " WHERE " & Join(colWhere.ToArray, " AND ")

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function


    ''' <summary>
    '''  Get matching records from table "zDPSVersion" using LIKE comparison for all 
    '''  string fields and with a specified sort order.
    ''' </summary>
    ''' <returns>DataTable containing the records.</returns>
    Public Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim colWhere As New List(Of String)
        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement (without "ORDER BY" clause).
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Add the WHERE clauses.
            For Each Par As SqlParameter In aspParams
                If Not Par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Par.ParameterName)
                Else
                    ' Same rule as GetDataTableLike: strings are compared with LIKE, all other
                    ' values with "=".
                    If TypeOf Par.Value Is String Then
                        colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] LIKE " & Par.ParameterName)
                    Else
                        colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] = " & Par.ParameterName)
                    End If
                End If
            Next
            If colWhere.Count > 0 Then strSQL &= " WHERE " & Join(colWhere.ToArray, " AND ")

            ' Add the "ORDER BY" clause.
            strSQL &= String.Concat(" ORDER BY ", ValidateOrderBy(strOrderBy))

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function

    ''' <summary>
    ''' Same query as GetDataRow, but the whole typed table is returned: it is empty, not Nothing,
    ''' when no record has the ID.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal intDPSVersionID As Integer) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    sqlcmd.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)

                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function

    Public Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal intDPSVersionID As Integer) _
            As DigitalPilingSystem.clsDBzDPSVersion.clsDtzDPSVersion

        Dim dtResults As clsDBzDPSVersion.clsDtzDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    sqlcmd.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)

                    ' Create and populate SqlDataAdapter object (to fill the DataTable object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        dtResults = New clsDtzDPSVersion

                        sqlDataAdapter.Fill(dtResults)

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dtResults

    End Function

#End Region


    'NOTE: any changes to the existing functions should be made in the partial class file.
#Region " Original Functions (each obtains a dataset) "

    Public Shared Function GetDataSet() _
            As DigitalPilingSystem.clsDszDPSVersion

        Dim dsResults As clsDszDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataSet object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        dsResults = New clsDszDPSVersion

                        ' The source table name must match the data set's table so the rows go
                        ' into it; under the adapter's default mapping an unmatched name adds a
                        ' new table to the set instead.
                        sqlDataAdapter.Fill(dsResults, "zDPSVersion")

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dsResults

    End Function


    Public Shared Function GetDataSetSort( _
            ByVal strOrderBy As String) _
            As DigitalPilingSystem.clsDszDPSVersion

        Dim dsResults As clsDszDPSVersion
        Dim strSQL As String

        Try

            ' Define SQL statement.
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlcmd As New SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataSet object).
                    Using sqlDataAdapter As New SqlDataAdapter(sqlcmd)
                        dsResults = New clsDszDPSVersion

                        sqlDataAdapter.Fill(dsResults, "zDPSVersion")

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dsResults

    End Function


    ''' <summary>
    ''' Same equality filter as the ParamArray GetDataTable, but the rows are returned in the
    ''' "zDPSVersion" table of a typed data set.
    ''' </summary>
    Public Shared Function GetDataSet( _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DigitalPilingSystem.clsDszDPSVersion

        Dim dsResults As clsDszDPSVersion
        Dim colWhere As New List(Of String)
        Dim strSQL As String

        Try

            ' Define SQL statement (without "ORDER BY" clause).
            strSQL = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Add the WHERE clauses.
            For Each Par As SqlParameter In aspParams
                If Not Par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & Par.ParameterName)
                Else
                    colWhere.Add("[" & Par.ParameterName.Trim("@"c) & "] = " & Par.ParameterName)
                End If
            Next
            If colWhere.Count > 0 Then strSQL &= " WHERE " & Join(colWhere.ToArray, " AND ")

            ' Create and open database connection.
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()

                ' Create and populate SqlCommand object.
                Using sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)
                    ' Create and populate SqlDataAdapter object (to fill the DataSet object).
                    sqlCmd.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlDataAdapter(sqlCmd)
                        dsResults = New clsDszDPSVersion

                        sqlDataAdapter.Fill(dsResults, "zDPSVersion")

                    End Using
                End Using
                sqlConn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)

        End Try

        Return dsResults

    End Function

#End Region


#Region " Helpers "

    ' Columns that may appear in an "ORDER BY" clause.
    Private Shared ReadOnly s_astrOrderByColumns() As String = {"DPSVersionID", "DPSVersionName", "DatabaseVersion", "IsActive"}

    ''' <summary>
    '''  Checks that an "ORDER BY" clause only names known columns, each optionally followed by ASC or DESC.
    ''' </summary>
    ''' <returns>The unchanged clause.</returns>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' Each comma-separated item must be one listed column name, optionally followed by ASC or
        ' DESC, or the whole clause is rejected. For example "DatabaseVersion DESC,
        ' [DPSVersionName]" passes, while "Name DESC" (unlisted column) and "IsActive DESC ASC"
        ' (three words) throw.
        For Each strItem As String In Split(strOrderBy, ",")
            ' Spaces and tabs both separate words, and runs of them collapse. An empty or blank
            ' item, such as one left by a trailing comma or an empty clause, has no words and is
            ' rejected, so every sorting method needs at least one column.
            Dim astrWords() As String = strItem.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim blnValid As Boolean = False

            If astrWords.Length = 1 OrElse astrWords.Length = 2 Then
                ' Leading and trailing brackets are removed only for the name check, so
                ' "[IsActive]" and "IsActive" both match a listed column.
                Dim strColumn As String = astrWords(0).TrimStart("["c).TrimEnd("]"c)
                For Each strKnown As String In s_astrOrderByColumns
                    ' Matching ignores case, so "isactive desc" is accepted as well.
                    If String.Equals(strColumn, strKnown, StringComparison.OrdinalIgnoreCase) Then blnValid = True
                Next
                If blnValid AndAlso astrWords.Length = 2 Then
                    blnValid = String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                               String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)
                End If
            End If

            If Not blnValid Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The clause is returned as given, not rebuilt, so its brackets, letter case and spacing
        ' reach the SQL text exactly as the caller wrote them.
        Return strOrderBy

    End Function

#End Region

End Class
