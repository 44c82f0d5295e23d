' Reads rows of the zConfiguration table into the typed data set clsDszConfiguration, deletes rows
' by ConfigID, and loads a single configuration row. Most readers build one fixed SELECT of twelve
' columns, then optionally append a WHERE clause made from the caller's SqlParameter names and an
' ORDER BY clause checked by ValidateOrderBy before any SQL is built. The readers and the
' two-argument and three-argument Delete run on the caller's connection and optional transaction.
' The one-argument Delete and GetzConfiguration open their own connection from
' mdlDeclaration.g_strConnectionString. Each reader and each Delete rethrows ThreadAbortException
' as it is and wraps any other failure in an ApplicationException that keeps the original as its
' inner exception.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

Partial Friend NotInheritable Class clsDBzConfiguration

#Region " Classwide Declarations "

    ''' <summary>
    ''' Guards the ORDER BY text that the Sort readers paste straight into SQL, because a sort
    ''' expression cannot be sent as a command parameter. Nothing or an empty string passes, and the
    ''' readers then add no ORDER BY; anything else must match the pattern or an
    ''' ApplicationException is thrown.
    ''' </summary>
    Private Shared Sub ValidateOrderBy(ByVal strOrderBy As String)
        ' A name is either a bracketed identifier with no brackets inside it, such as [Logo Path],
        ' or a run of word characters, such as ConfigID.
        Const strName As String = "(\[[^\[\]]+\]|\w+)"
        ' An item is one name or several names joined by dots, such as zConfiguration.ConfigID,
        ' optionally followed by whitespace and ASC or DESC.
        Const strItem As String = strName & "(\." & strName & ")*(\s+(ASC|DESC))?"
        ' The whole string must hold one or more items separated by commas, with optional
        ' whitespace at both ends, and the match ignores case. For example, " [LogoPath] desc ,
        ' ConfigID " passes, while "ConfigID + 1" and "LEN(LogoPath)" fail because '+', spaces
        ' inside a name and parentheses fit no item.
        If (Not String.IsNullOrEmpty(strOrderBy)) AndAlso _
            (Not Regex.IsMatch(strOrderBy, "^\s*" & strItem & "(\s*,\s*" & strItem & ")*\s*$", RegexOptions.IgnoreCase)) Then
            ' The rejected text goes into the message, so the caller can see exactly what failed
            ' the check.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
    End Sub

#End Region

#Region " GetDataSetSortOverloads( strOrderBy, scConnection, stTransaction, [aspParams] ) Method(s)"

#Region " GetDataSetSort( strOrderBy, scConnection, stTransaction ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
    ) As clsDszConfiguration
        Try
            ' Validation comes before the SQL is built, so a bad sort expression raises an error
            ' before any command is created or sent.
            ValidateOrderBy(strOrderBy)
            ' The column order here is the order in which the adapter fills the zConfiguration
            ' table of the data set.
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' The validated expression is appended as given. Column names in it must exist in
            ' zConfiguration, or the server rejects the query and the error comes back wrapped by
            ' the catch below.
            If (Not String.IsNullOrEmpty(strOrderBy)) Then
                strSQL &= " ORDER BY " & strOrderBy
            End If
            ' The command runs in stTransaction when one is given. If the connection has a pending
            ' local transaction and none is passed, SqlClient refuses to run the command.
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    ' Fill adds rows to the data set's table named zConfiguration. If the
                    ' connection is closed, the adapter opens it for the fill and closes it again
                    ' afterward.
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            ' A thread abort is let through unchanged so that it is not hidden inside an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, including a rejected sort expression, surfaces as an
            ' ApplicationException whose inner exception holds the original error.
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region " GetDataSetOverloads( scConnection, stTransaction, [aspParams] ) Method(s)"

#Region " GetDataSet( scConnection, stTransaction, [aspParams] ) "
    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDszConfiguration
        Try
            ' Collects one equality test per parameter. The tests are later joined with AND, so
            ' every condition must hold for a row to be returned.
            Dim aryAndClauses As New List(Of String)
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Each parameter name doubles as a column name, which is why the name must follow a
            ' fixed form.
            For Each spParam As SqlParameter In aspParams
                ' A name without a leading '@' is rejected before any SQL runs, because the same
                ' name is used both as the SQL placeholder and, once stripped, as the column name.
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name. For example, @LogoPath gives
                ' "[LogoPath] = @LogoPath", which matches the placeholder to the parameter added
                ' to the command below.
                aryAndClauses.Add( _
                    "[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, so every row of zConfiguration is
            ' returned. With @ConfigID and @LogoPath the text becomes " WHERE [ConfigID] =
            ' @ConfigID AND [LogoPath] = @LogoPath".
            If (aryAndClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(aryAndClauses.ToArray, " AND ")
            End If
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are attached to this command, so their
                ' values are bound to the placeholders written above.
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region " GetDataSetSort( strOrderBy, scConnection, stTransaction, [aspParams] ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDszConfiguration
        Try
            ' The sort text is checked first, as in the plain Sort reader, so a bad expression
            ' fails before any parameter is examined.
            ValidateOrderBy(strOrderBy)
            Dim aryAndClauses As New List(Of String)
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' Filters are built exactly as in GetDataSet, with one equality test per
                ' parameter.
                aryAndClauses.Add( _
                    "[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If (aryAndClauses.Count > 0) Then
                ' WHERE must come before ORDER BY in the SQL text, so the filter is appended
                ' first.
                strSQL &= " WHERE " & Join(aryAndClauses.ToArray, " AND ")
            End If
            ' ORDER BY is added only when a sort expression was given. Without one, the row order
            ' is whatever the server returns.
            If (Not String.IsNullOrEmpty(strOrderBy)) Then
                strSQL &= " ORDER BY " & strOrderBy
            End If
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region " GetDataSetLike( scConnection, stTransaction, [aspParams] ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetDataSetLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDszConfiguration
        Try
            Dim aryAndClauses As New List(Of String)
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' A parameter whose value is a String is compared with LIKE, so the caller
                ' supplies any wildcards. For example, a value of "C:\Logos\%" matches every
                ' LogoPath that starts with that folder, while a value with no wildcard behaves
                ' like an equality test.
                If (TypeOf spParam.Value Is String) Then
                    aryAndClauses.Add( _
                        "[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Any other value, such as a Guid, a number or DBNull, is compared with '='. A
                    ' DBNull value therefore matches no row, because '=' against NULL is never
                    ' true.
                    aryAndClauses.Add( _
                        "[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (aryAndClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(aryAndClauses.ToArray, " AND ")
            End If
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region " GetDataSetLikeSort( strOrderBy, scConnection, stTransaction, [aspParams] ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDszConfiguration
        Try
            ' This reader combines the LIKE filtering of GetDataSetLike with the validated sort of
            ' GetDataSetSort.
            ValidateOrderBy(strOrderBy)
            Dim aryAndClauses As New List(Of String)
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                ' The choice between LIKE and '=' depends on the runtime type of each parameter's
                ' Value, not on its SqlDbType.
                If (TypeOf spParam.Value Is String) Then
                    aryAndClauses.Add( _
                        "[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aryAndClauses.Add( _
                        "[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (aryAndClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(aryAndClauses.ToArray, " AND ")
            End If
            ' ORDER BY follows the WHERE clause, and an empty sort expression leaves the order
            ' unspecified.
            If (Not String.IsNullOrEmpty(strOrderBy)) Then
                strSQL &= " ORDER BY " & strOrderBy
            End If
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region " GetRecordOverloads( guidConfigID ) Method(s)"

#Region " GetDataSet( scConnection, stTransaction, guidConfigID ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetDataSet( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidConfigID As System.Guid _
    ) As clsDszConfiguration
        ' Fetches the rows whose ConfigID equals the given Guid. The result is a data set whose
        ' zConfiguration table is empty when no row matches.
        Try
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                ' uniqueidentifier parameter.
                cmCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region " GetRecord( scConnection, stTransaction, guidConfigID ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetRecord( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal guidConfigID As System.Guid _
    ) As clsDszConfiguration
        Try
            ' Runs the same query as GetDataSet by ConfigID and returns the whole data set rather
            ' than a single row. Only the text of its error message differs.
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region " GetRecordOverloads( [aspParams] ) Method(s)"

#Region " GetRecord( scConnection, stTransaction, [aspParams] ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetRecord( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDszConfiguration
        Try
            Dim aryAndClauses As New List(Of String)
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Each parameter becomes an equality test, exactly as in GetDataSet with parameters.
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                aryAndClauses.Add( _
                    "[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If (aryAndClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(aryAndClauses.ToArray, " AND ")
            End If
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region " GetRecordLike( scConnection, stTransaction, [aspParams] ) "

    '''<summary>Returns a populated clsDszConfiguration.</summary>
    Public Overloads Shared Function GetRecordLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
    ) As clsDszConfiguration
        Try
            Dim aryAndClauses As New List(Of String)
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[WebServiceURI], " & _
                "[WebServiceUser], " & _
                "[WebServicePass], " & _
                "[SyncScopeName], " & _
                "[SyncScopeTableNames], " & _
                "[SyncReScopeTableNames], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' Filtering follows GetDataSetLike: LIKE for String values and '=' for all others.
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If
                If (TypeOf spParam.Value Is String) Then
                    aryAndClauses.Add( _
                        "[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aryAndClauses.Add( _
                        "[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (aryAndClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(aryAndClauses.ToArray, " AND ")
            End If
            Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmCommand)
                    Dim dsDataSet As New clsDszConfiguration
                    daAdapter.Fill(dsDataSet, "zConfiguration")
                    Return (dsDataSet)
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region " Delete Method(s) "

    ''' <summary>
    ''' Opens its own connection from the shared connection string, so the delete commits on its own
    ''' and never joins a transaction the caller may hold.
    ''' </summary>
    Public Overloads Shared Sub Delete(ByVal guidConfigID As System.Guid)
        Try
            Dim strSQL As String = _
                "DELETE FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
            ' The Using block disposes the connection even when the delete throws.
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using cmDelete As New SqlCommand(strSQL, scConnection)
                    cmDelete.Parameters.AddWithValue("@ConfigID", guidConfigID)
                    ' The affected-row count is discarded, so deleting a ConfigID that does not
                    ' exist completes silently.
                    cmDelete.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.Delete: Error deleting data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the caller's connection, which must already be open. The call fails if that connection
    ''' has a pending transaction, because no transaction is given to the command.
    ''' </summary>
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidConfigID As System.Guid)
        Try
            Dim strSQL As String = _
                "DELETE FROM [zConfiguration] " & _
                "WHERE [ConfigID] = @ConfigID"
            Using cmDelete As New SqlCommand(strSQL, scConnection)
                cmDelete.Parameters.AddWithValue("@ConfigID", guidConfigID)
                cmDelete.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.Delete: Error deleting data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the delete in the caller's transaction, so it takes effect only if that transaction
    ''' commits.
    ''' </summary>
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidConfigID As System.Guid)
        Try
            Dim strSQL As String = "DELETE FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"
            Using cmDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                cmDelete.Parameters.AddWithValue("@ConfigID", guidConfigID)
                cmDelete.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.Delete: Error deleting data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " GetzConfiguration() Method "

    ''' <summary>
    ''' Returns the first row of zConfiguration, or Nothing when the table is empty. It uses its own
    ''' connection and takes no filter or sort.
    ''' </summary>
    Public Shared Function GetzConfiguration() As clsDrzConfiguration
        Dim drBlank As clsDrzConfiguration = Nothing
        Try
            ' Only six columns are selected, so the web service, sync scope and other unselected
            ' fields stay unfilled in the returned row.
            Dim strSQL As String = _
                "SELECT " & _
                "[ConfigID], " & _
                "[DPSVersionID], " & _
                "[MenuConfigID], " & _
                "[LocalSQLConnection], " & _
                "[HQSQLConnection], " & _
                "[LogoPath] " & _
                "FROM [zConfiguration]"
            ' The connection is opened here and released by the Using block, independent of any
            ' caller connection or transaction.
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using cmCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(cmCommand)
                        Using dtDataTable As New clsDtzConfiguration
                            ' The typed table is filled directly, so no table name is needed as it
                            ' is for the data set readers.
                            daAdapter.Fill(dtDataTable)
                            ' Without ORDER BY, "first" means whichever row the server returns
                            ' first. If the table holds several rows, which one comes back is not
                            ' fixed.
                            If (dtDataTable.Rows.Count > 0) Then
                                ' The row is cast to the typed row class so that callers get the
                                ' clsDrzConfiguration type.
                                drBlank = CType(dtDataTable.Rows(0), clsDrzConfiguration)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & _
                ex.Message, ex)
        End Try
        ' drBlank keeps its initial Nothing when no row was read, so callers must test for Nothing
        ' before using the result.
        Return (drBlank)
    End Function

#End Region

#Region " clsDtzConfiguration Nested Class "

    Partial Friend Class clsDtzConfiguration
        Inherits TypedTableBase(Of clsDrzConfiguration)

#Region " Declarations "

        ''' <summary>
        ''' These fields hold one DataColumn reference for each of the twelve columns read by the
        ''' data set readers.
        ''' </summary>
        Private m_dcConfigID As DataColumn
        Private m_dcDPSVersionID As DataColumn
        Private m_dcMenuConfigID As DataColumn
        Private m_dcLocalSQLConnection As DataColumn
        Private m_dcHQSQLConnection As DataColumn
        Private m_dcWebServiceURI As DataColumn
        Private m_dcWebServiceUser As DataColumn
        Private m_dcWebServicePass As DataColumn
        Private m_dcSyncScopeName As DataColumn
        Private m_dcSyncScopeTableNames As DataColumn
        Private m_dcSyncReScopeTableNames As DataColumn
        Private m_dcLogoPath As DataColumn

#End Region

#Region " Public Events "

        ''' <summary>
        ''' The typed table declares four row events, for changing, changed, deleting and deleted,
        ''' each using the zConfigurationRowChangeEventHandler delegate.
        ''' </summary>
        Public Event zConfigurationRowChanging As zConfigurationRowChangeEventHandler
        Public Event zConfigurationRowChanged As zConfigurationRowChangeEventHandler
        Public Event zConfigurationRowDeleting As zConfigurationRowChangeEventHandler
        Public Event zConfigurationRowDeleted As zConfigurationRowChangeEventHandler

#End Region

    End Class

#End Region

End Class
