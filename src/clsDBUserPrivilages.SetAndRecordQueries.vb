' Reads rows of the UserPrivilages table from SQL Server into typed tables or datasets. Each query
' method opens its own connection from g_strConnectionString, runs one SELECT and fills a new
' result object. Some variants filter by a Guid key, some by caller-supplied SqlParameters, and
' some add a sort. Column names and sort expressions are checked against a fixed column list by
' two private helpers before they are put into the SQL text, while filter values travel only as
' parameters. Any failure other than a thread abort is rethrown as an ApplicationException that
' keeps the original as InnerException.
#Region "Imports statements"

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Microsoft.VisualBasic

#End Region

Partial Friend NotInheritable Class clsDBUserPrivilages
#Region " Methods "
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtUserPrivilages
        Dim dt As clsDtUserPrivilages = Nothing
        Try
            Dim listFilters As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                ' The name is used twice: as the placeholder in the SQL text and as the name of
                ' the bound parameter. Without the "@" the placeholder would not match any
                ' declared parameter.
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' A value of Nothing or DBNull is not a String, so it takes the equality branch
                ' below.
                If TypeOf sp.Value Is String Then
                    ' Trim removes "@" from both ends of the name. SafeUserPrivilagesColumn either
                    ' returns the canonical spelling or throws, so only listed column names reach
                    ' the SQL text.
                    listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] LIKE " & sp.ParameterName)
                Else
                    listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] = " & sp.ParameterName)
                End If
            Next
            If listFilters.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every supplied parameter
                ' to be returned.
                strSQL &= " WHERE " & Join(listFilters.ToArray, " AND ")
            End If
            ' The sort expression must name at least one known column. An empty string is rejected
            ' by the validator, and Nothing fails on Split; both failures end up wrapped by the
            ' catch below.
            strSQL &= " ORDER BY " & SafeUserPrivilagesOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    ' The caller's own SqlParameter objects are attached to this command. Their
                    ' names must match the placeholders built in the loop above.
                    cmdSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        dt = New clsDtUserPrivilages
                        ' The adapter opens nothing here because the connection is already open.
                        ' It only runs the SELECT and maps the result columns by name into the
                        ' typed table.
                        daSQL.Fill(dt)
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Validation errors raised above for bad parameter names, unknown columns or bad sort
            ' terms are also caught here. They reach the caller wrapped, with the original
            ' available as InnerException.
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        ' When no row matches, the result is an empty table, not Nothing. Nothing is never
        ' returned, because every failure path throws.
        Return dt
    End Function
    ''' <summary>
    ''' Key lookup. The Guid is always sent as a parameter, so the value never becomes part of the
    ''' SQL text.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal guidUserPrivilagesID As Guid) As clsDtUserPrivilages
        Dim dt As clsDtUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    ' AddWithValue infers the uniqueidentifier SQL type from the Guid argument.
                    cmdSQL.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        dt = New clsDtUserPrivilages
                        daSQL.Fill(dt)
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Same key lookup as GetDataTable, with the validated ORDER BY appended to the SQL text.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidUserPrivilagesID As Guid) As clsDtUserPrivilages
        Dim dt As clsDtUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID ORDER BY " & SafeUserPrivilagesOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        dt = New clsDtUserPrivilages
                        daSQL.Fill(dt)
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Unfiltered, unsorted read of all rows into a typed dataset.
    ''' </summary>
    Public Shared Function GetDataSet() As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        ' The table name tells Fill which DataTable in the dataset receives the
                        ' rows. If the typed dataset defines a table called UserPrivilages, its
                        ' schema is used; otherwise Fill creates a table with that name.
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' All rows, ordered by the validated expression. For example, "modifieddate desc" becomes
    ''' "ORDER BY [ModifiedDate] DESC".
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] ORDER BY " & SafeUserPrivilagesOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim listFilters As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Same column check as in the Like variants, but this line builds only "="
                ' conditions.
                listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] = " & sp.ParameterName)
            Next
            If listFilters.Count > 0 Then
                strSQL &= " WHERE " & Join(listFilters.ToArray, " AND ")
            End If
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Equality filter as in GetDataSet with parameters, followed by the validated ORDER BY.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim listFilters As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] = " & sp.ParameterName)
            Next
            If listFilters.Count > 0 Then
                strSQL &= " WHERE " & Join(listFilters.ToArray, " AND ")
            End If
            ' The ORDER BY is appended after any WHERE clause, which SQL requires. It is built
            ' even when no filter parameters were given.
            strSQL &= " ORDER BY " & SafeUserPrivilagesOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Dataset counterpart of GetDataTableLikeSort without sorting. String values become LIKE tests
    ''' and all other values become equality tests.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim listFilters As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' The choice depends on the runtime type of Value, not on the parameter's declared
                ' SqlDbType.
                If TypeOf sp.Value Is String Then
                    listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] LIKE " & sp.ParameterName)
                Else
                    listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] = " & sp.ParameterName)
                End If
            Next
            If listFilters.Count > 0 Then
                strSQL &= " WHERE " & Join(listFilters.ToArray, " AND ")
            End If
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Dataset counterpart of GetDataTableLikeSort: LIKE for string values, equality otherwise,
    ''' then the validated sort.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim listFilters As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] LIKE " & sp.ParameterName)
                Else
                    listFilters.Add("[" & SafeUserPrivilagesColumn(sp.ParameterName.Trim("@"c)) & "] = " & sp.ParameterName)
                End If
            Next
            If listFilters.Count > 0 Then
                strSQL &= " WHERE " & Join(listFilters.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeUserPrivilagesOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddRange(aspParams)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Key lookup that returns a dataset rather than a table. The query matches GetDataTable(Guid).
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidUserPrivilagesID As Guid) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Key lookup with a validated sort. The sort string is still required and checked even though
    ''' only one key value is filtered on.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidUserPrivilagesID As Guid) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID ORDER BY " & SafeUserPrivilagesOrderBy(strOrderBy)
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Runs the same query as GetDataSet(Guid). Only the method name in the error message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidUserPrivilagesID As Guid) As clsDsUserPrivilages
        Dim ds As clsDsUserPrivilages = Nothing
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using cnSQL As New SqlConnection(g_strConnectionString)
                cnSQL.Open()
                Using cmdSQL As New SqlCommand(strSQL, cnSQL)
                    cmdSQL.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        ds = New clsDsUserPrivilages
                        daSQL.Fill(ds, "UserPrivilages")
                    End Using
                End Using
                cnSQL.Close()
            End Using
        Catch ex1 As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data" & " from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Allow-list for every column name that may appear in SQL text built from caller input. A new
    ''' table column can be filtered or sorted on only after it is added here.
    ''' </summary>
    Private Shared ReadOnly m_astrUserPrivilagesColumns() As String = {"UserPrivilagesID", "UserID", "RoleID", "CreateDate", "ModifiedDate"}

    ''' <summary>
    ''' The match is ordinal and ignores case, and the stored spelling is returned. For example,
    ''' "roleid" gives "RoleID". "Role ID", "RoleID;" or an empty string matches nothing and throws.
    ''' </summary>
    Private Shared Function SafeUserPrivilagesColumn(ByVal strColumn As String) As String
        For Each strKnown As String In m_astrUserPrivilagesColumns
            If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then Return strKnown
        Next
        Throw New ApplicationException("Unknown column: " & strColumn)
    End Function

    ''' <summary>
    ''' Turns a comma-separated sort string into a bracketed, validated ORDER BY list. For example,
    ''' " createdate desc , [UserID]" becomes "[CreateDate] DESC, [UserID]".
    ''' </summary>
    Private Shared Function SafeUserPrivilagesOrderBy(ByVal strOrderBy As String) As String
        Dim listTerms As New List(Of String)
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Passing an empty separator array makes Split break on whitespace. RemoveEmptyEntries
            ' collapses runs of spaces and drops leading or trailing ones.
            Dim astrWords() As String = strTerm.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
            ' A term with no words, such as from a trailing comma in "UserID,", is rejected. So is
            ' a term with three or more words, such as "UserID DESC x".
            If astrWords.Length = 0 OrElse astrWords.Length > 2 Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' Brackets are stripped before the check and added again afterwards, so "[UserID]" and
            ' "UserID" are both accepted.
            Dim strTermSQL As String = "[" & SafeUserPrivilagesColumn(astrWords(0).Trim("["c, "]"c)) & "]"
            If astrWords.Length = 2 Then
                ' Only ASC or DESC, in any case, may follow the column name. Any other second word
                ' throws.
                If Not (astrWords(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse astrWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                ' The direction is written in upper case. A term with no direction is left bare,
                ' so SQL Server applies its default ascending order.
                strTermSQL &= " " & astrWords(1).ToUpperInvariant()
            End If
            listTerms.Add(strTermSQL)
        Next
        ' Terms are joined with ", " in the order given, so the first term is the primary sort
        ' key.
        Return Join(listTerms.ToArray, ", ")
    End Function
#End Region
End Class
