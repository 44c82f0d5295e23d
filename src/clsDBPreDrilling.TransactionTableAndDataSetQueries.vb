' Runs read-only SELECTs against the PreDrilling table and returns the rows either as a
' clsDtPreDrilling table or as a clsDsPreDrilling set. Every query runs on the connection and
' transaction the caller passes in, so reads can share a transaction with other work. Optional
' filters come from SqlParameter objects: each parameter's name, minus its '@', becomes the column
' it is compared against. Sort text is spliced into the SQL only after CheckOrderByClause accepts
' it. Any failure, including a rejected sort, is rethrown as an ApplicationException wrapping the
' original, except ThreadAbortException, which passes through unchanged.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPreDrilling

    ''' <summary>
    ''' The ORDER BY text is spliced into the SQL rather than sent as a parameter, so it is checked
    ''' here first. Only letters, digits, whitespace, square brackets, underscore, comma and period
    ''' are allowed, and each comma-separated item must be a column name with optional ASC or DESC,
    ''' e.g. "[Zone], PileNumber DESC". Anything else throws. Null or empty text returns
    ''' without a check.
    ''' </summary>
    Private Shared Sub CheckOrderByClause(ByVal strOrderBy As String)
        ' Null or empty means no sort. Whitespace-only text is not caught here: it passes the
        ' character pass, but its single item fails the pattern below, so it throws.
        If String.IsNullOrEmpty(strOrderBy) Then Return
        ' The first pass rejects every character outside the whitelist before any parsing. Quotes,
        ' semicolons, dashes, parentheses and '@' can never reach the SQL, whatever the pattern
        ' below would allow.
        For Each chrOrderBy As Char In strOrderBy
            If Not (Char.IsLetterOrDigit(chrOrderBy) OrElse Char.IsWhiteSpace(chrOrderBy) OrElse "[]_,.".IndexOf(chrOrderBy) >= 0) Then
                Throw New System.ApplicationException("Invalid character in ORDER BY clause: " & strOrderBy)
            End If
        Next
        ' Each comma-separated item is matched on its own. An empty item throws because the
        ' pattern needs at least one name, so a trailing comma ("Zone,") or a doubled comma is
        ' rejected.
        For Each strItem As String In strOrderBy.Split(","c)
            ' An item is one or more names joined by periods, each a bare word or a bracketed name
            ' without inner brackets, then an optional ASC or DESC in any case. "[Target Depth]
            ' asc" and "p.Zone DESC" pass. "Zone DESC ASC" and "[a[b]]" fail. \w also accepts
            ' underscore and non-ASCII letters.
            If Not Regex.IsMatch(strItem, "^\s*(\[[^\[\]]+\]|\w+)(\.(\[[^\[\]]+\]|\w+))*(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then
                Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
        Next
    End Sub

#Region "Select Methods"
#Region "Partial"

    ''' <summary>
    ''' Returns every row of the table with no WHERE clause and no ORDER BY, so row order is
    ''' whatever the server returns.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPreDrilling
        Try
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            ' The command is bound to the caller's transaction; with a non-null transaction, the
            ' connection must be the one that transaction belongs to. Fill opens a closed
            ' connection and closes it again afterward, and leaves an already open one open.
            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            ' Rethrown bare, so a thread abort is never wrapped or reported as a data error.
            Throw
        Catch ex As Exception
            ' The message carries the method name and the original message, and the original
            ' exception is kept as InnerException for callers that need the underlying
            ' SqlException.
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same full-table read as the unfiltered GetDataTable, with an optional ORDER BY.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtPreDrilling
        Try
            ' Validation runs before the SQL is built. A rejected sort throws here and is caught
            ' by the general handler below, so the caller sees it wrapped in an
            ' ApplicationException with the check's exception as InnerException.
            CheckOrderByClause(strOrderBy)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            ' An accepted non-empty sort is appended verbatim, e.g. "... FROM [PreDrilling] ORDER
            ' BY [Zone], PileNumber DESC".
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPreDrilling
        Try
            Dim clColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            For Each spParam As SqlParameter In aspParams
                ' Each name must start with '@' because the same string is both the placeholder in
                ' the SQL and the source of the column name.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends of the name, so "@Spoil" gives the column
                ' [Spoil].
                clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If clColumns.Count > 0 Then
                ' Conditions are ANDed, so a row must match every parameter. A parameter whose
                ' value is DBNull matches no rows under the default ANSI_NULLS setting, because "=
                ' NULL" is never true.
                strSQL &= " WHERE " & Join(clColumns.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's parameter objects are attached as given, so their names, types and
                ' values must line up with the placeholders written into the WHERE clause above.
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the parameter filter with an optional sort. WHERE is assembled first because ORDER
    ''' BY must follow it in the statement.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPreDrilling
        Try
            Dim clColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If clColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(clColumns.ToArray, " AND ")
            End If

            ' The sort is checked only after the parameter loop, so a bad parameter name is
            ' reported before a bad sort.
            CheckOrderByClause(strOrderBy)
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Like the equality filter, except that a parameter whose Value is a String is compared with
    ''' LIKE. The caller supplies any wildcards: "P-1%" matches "P-10" and "P-12", while "P-1" with
    ''' no wildcard matches only that value.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPreDrilling
        Try
            Dim clColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType. A Guid, number or date, or a DBNull, is compared with "=".
                If TypeOf spParam.Value Is String Then
                    clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If clColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(clColumns.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Mixed LIKE/equality filter plus an optional sort. The WHERE clause is built exactly as in
    ''' GetDataTableLike, then the sort is checked and appended.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDtPreDrilling
        Try
            Dim clColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If clColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(clColumns.ToArray, " AND ")
            End If

            ' As in the other sorted overloads, parameter-name errors are raised before the sort
            ' text is validated.
            CheckOrderByClause(strOrderBy)
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

#End Region
#Region "Partial C-F"
    ''' <summary>
    ''' Looks up rows by PreDrillingID. The SQL is fixed and only the Guid is parameterised, so the
    ''' result holds the rows with that ID, or no rows if none match.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPreDrillingID As System.Guid) As clsDtPreDrilling
        Try
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the parameter is sent as a
                ' uniqueidentifier.
                cmdSelect.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' ID lookup with an optional sort. The sort is checked before the fixed query text is
    ''' extended.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPreDrillingID As System.Guid) As clsDtPreDrilling
        Try
            CheckOrderByClause(strOrderBy)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling] WHERE [PreDrillingID] = @PreDrillingID"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddWithValue("@PreDrillingID", guidPreDrillingID)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPreDrillings As New clsDtPreDrilling
                    sdaSelect.Fill(dtPreDrillings)
                    Return dtPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataTable: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

#End Region
#End Region

#Region "GetDataSet Methods"

#Region "Partial"
    ''' <summary>
    ''' DataSet form of the full-table read. Fill is given the table name "PreDrilling", so rows go
    ''' into that table of the set; the adapter creates the table if the set does not already have
    ''' it.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPreDrilling
        Try
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPreDrillings As New clsDsPreDrilling
                    ' The table name passed here decides which DataTable receives the rows, so it
                    ' must match the name the set's own table uses.
                    sdaSelect.Fill(dsPreDrillings, "PreDrilling")
                    Return dsPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Full-table DataSet read with an optional sort. Validation happens before the SQL is built,
    ''' and a rejected sort is wrapped like any other failure.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPreDrilling
        Try
            CheckOrderByClause(strOrderBy)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPreDrillings As New clsDsPreDrilling
                    sdaSelect.Fill(dsPreDrillings, "PreDrilling")
                    Return dsPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Partial A-B"
    ''' <summary>
    ''' DataSet form of the equality filter. The WHERE clause is built the same way as in the
    ''' matching GetDataTable overload, and with no parameters the full table is returned.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim clColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            For Each spParam As SqlParameter In aspParams
                ' A missing '@' throws inside the Try block, so the caller receives it wrapped by
                ' the GetDataSet handler rather than as the bare exception.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If clColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(clColumns.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPreDrillings As New clsDsPreDrilling
                    sdaSelect.Fill(dsPreDrillings, "PreDrilling")
                    Return dsPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet form of the filtered and sorted read. The WHERE clause is assembled first, then the
    ''' sort is validated and appended after it.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPreDrilling
        Try
            Dim clColumns As New List(Of String)
            Dim strSQL As String = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PreDrilling]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                clColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If clColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(clColumns.ToArray, " AND ")
            End If

            CheckOrderByClause(strOrderBy)
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPreDrillings As New clsDsPreDrilling
                    ' Rows go into the set's "PreDrilling" table, as in the other GetDataSet
                    ' methods.
                    sdaSelect.Fill(dsPreDrillings, "PreDrilling")
                    Return dsPreDrillings
                End Using
            End Using
        Catch thrExcept As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPreDrilling.GetDataSet: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

End Class
