' Reads the UserPrivilages table through a connection and transaction supplied by the caller, and
' returns a single typed row, a typed table or a typed data set. The filtered overloads build a
' WHERE clause from the SqlParameter names. Each name, minus its '@', becomes a bracketed column
' that is compared by equality, or by LIKE in the Like variants when the value is a String.
' Conditions are joined with AND. The Sort variants append an ORDER BY produced by BuildOrderBy,
' which rebuilds the caller's text from a fixed column list and ASC/DESC only. Every method
' rethrows ThreadAbortException untouched and wraps any other failure in an ApplicationException
' that keeps the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBUserPrivilages

#Region "GetDataRowBy Methods"

    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrUserPrivilages
        Dim clsDr As clsDrUserPrivilages = Nothing

        Try
            Dim lst As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                ' The parameter name doubles as the column name, so it must carry the '@' that the
                ' SQL placeholder needs. This check throws before any command is built.
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Only the value travels as a parameter; the column name is written into the SQL
                ' text. A name that is not a column of UserPrivilages makes the server reject the
                ' query, and that reaches the caller as the wrapped ApplicationException below.
                lst.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If (lst.Count > 0) Then
                strSQL &= " WHERE " & Join(lst.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own parameter objects are attached to this command. A SqlParameter
                ' cannot be added to a second command's collection, so each call needs fresh
                ' parameter objects.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Filling a clsDtUserPrivilages rather than a plain DataTable is what lets
                    ' Rows(0) be cast to clsDrUserPrivilages below.
                    Using dtDataTable As New clsDtUserPrivilages()
                        sdaAdapter.Fill(dtDataTable)
                        ' An empty result leaves clsDr as Nothing, so callers must test for
                        ' Nothing instead of expecting an exception.
                        If dtDataTable.Rows.Count > 0 Then
                            clsDr = CType(dtDataTable.Rows(0), clsDrUserPrivilages)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' The bare Throw lets a thread abort pass through unwrapped and keeps its stack trace.
            Throw
        Catch ex As Exception
            ' This also catches the ApplicationException from the '@' check, so that message
            ' reaches the caller nested inside this one as the inner exception.
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return clsDr
    End Function

    ''' <summary>
    ''' Behaves like the parameter-array GetDataRow, except that String values are matched with
    ''' LIKE. The caller supplies any wildcards in the value, so "Adm%" matches by prefix, while a
    ''' value without wildcards matches exactly.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDrUserPrivilages
        Dim clsDr As clsDrUserPrivilages = Nothing

        Try
            Dim lst As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' The choice is made on the runtime type of Value. Only a String selects LIKE; a
                ' Guid, a DateTime or any other type falls through to equality.
                If TypeOf sp.Value Is String Then
                    lst.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If (lst.Count > 0) Then
                strSQL &= " WHERE " & Join(lst.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtUserPrivilages()
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            clsDr = CType(dtDataTable.Rows(0), clsDrUserPrivilages)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return clsDr
    End Function

    ''' <summary>
    ''' Looks up rows by UserPrivilagesID using fixed SQL, so there is no name check or string
    ''' building. The result is Nothing when no row has that ID.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserPrivilagesID As Guid) As clsDrUserPrivilages
        Dim clsDr As clsDrUserPrivilages = Nothing

        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid value, so the parameter is sent
                ' as uniqueidentifier.
                scCommand.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtUserPrivilages()
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            clsDr = CType(dtDataTable.Rows(0), clsDrUserPrivilages)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataRow: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return clsDr
    End Function

#End Region

#Region "GetDataTable Methods"

    ''' <summary>
    ''' Returns every row, unfiltered and unordered. An empty table yields an empty
    ''' clsDtUserPrivilages, never Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtUserPrivilages
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created inside the Using blocks but is not itself in a Using,
                    ' because it is returned to the caller. GetDataRow, by contrast, disposes its
                    ' table.
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ' Sortable Version
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDtUserPrivilages
        ' Returns the whole table ordered by the validated sort expression, e.g. "CreateDate
        ' DESC".
        Dim dtDataTable As clsDtUserPrivilages
        Try
            ' BuildOrderBy runs while the SQL string is being built. A bad sort expression
            ' therefore throws before any command exists and reaches the caller wrapped by the
            ' Catch below.
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] ORDER BY " & BuildOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ''' <summary>
    ''' Returns all rows that equal every parameter, using the same naming rules as GetDataRow. With
    ''' no parameters it returns the whole table.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtUserPrivilages
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim lst As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If (lst.Count > 0) Then
                strSQL &= " WHERE " & Join(lst.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' As in GetDataRow, the parameter objects become owned by this command's
                ' collection.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ' Sortable Version
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtUserPrivilages
        ' Combines the equality filter with an ordering. For example, "@RoleID" with "CreateDate
        ' DESC" yields "... WHERE [RoleID] = @RoleID ORDER BY [CreateDate] DESC".
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim lst As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                lst.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If (lst.Count > 0) Then
                strSQL &= " WHERE " & Join(lst.ToArray(), " AND ")
            End If
            ' ORDER BY must follow WHERE in SQL, so this append has to stay after the WHERE step.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ''' <summary>
    ''' The table form of GetDataRowLike: String values compare with LIKE, everything else with
    ''' equality, all joined with AND.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtUserPrivilages
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim lst As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' A String value such as "%a%" becomes "[Column] LIKE @Column". A non-String value
                ' keeps "=".
                If TypeOf sp.Value Is String Then
                    lst.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If (lst.Count > 0) Then
                strSQL &= " WHERE " & Join(lst.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ' Sortable Version
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtUserPrivilages
        ' Same filter as GetDataTableLike, followed by the validated ORDER BY, which is appended
        ' only after the WHERE clause is complete.
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim lst As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                If TypeOf sp.Value Is String Then
                    lst.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lst.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If (lst.Count > 0) Then
                strSQL &= " WHERE " & Join(lst.ToArray(), " AND ")
            End If
            ' The ORDER BY is added whether or not any parameters produced a WHERE clause.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ''' <summary>
    ''' Returns the rows whose UserPrivilagesID equals the given Guid as a table rather than a
    ''' single row. The result is an empty table when nothing matches.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserPrivilagesID As Guid) As clsDtUserPrivilages
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function

    ''' <summary>
    ''' Filters by UserPrivilagesID and then orders the matching rows with the validated expression.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserPrivilagesID As Guid) As clsDtUserPrivilages
        Dim dtDataTable As clsDtUserPrivilages
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID ORDER BY " & BuildOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtDataTable = New clsDtUserPrivilages()
                    sdaAdapter.Fill(dtDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataTable: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return dtDataTable
    End Function


#End Region

#Region "GetDataSetBy Methods"

    ''' <summary>
    ''' Loads the whole table into a typed data set instead of a standalone table.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsUserPrivilages
        Dim clsDs As clsDsUserPrivilages
        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    clsDs = New clsDsUserPrivilages()
                    ' The table-name argument directs the rows into the data set's table named
                    ' "UserPrivilages". Fill adds a table of that name if the set does not already
                    ' hold one.
                    sdaAdapter.Fill(clsDs, "UserPrivilages")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return clsDs
    End Function

    ' Sortable Version
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsUserPrivilages
        Dim clsDs As clsDsUserPrivilages
        Try
            ' The ORDER BY is validated before the data set is created, so an invalid expression
            ' allocates nothing.
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] ORDER BY " & BuildOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    clsDs = New clsDsUserPrivilages()
                    sdaAdapter.Fill(clsDs, "UserPrivilages")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try
        Return clsDs
    End Function

#End Region

    ''' <summary>
    ''' Acts as the whitelist for sort columns. Matches are looked up case-insensitively, and the
    ''' spelling stored here is what gets written into the SQL.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns As String() = {"UserPrivilagesID", "UserID", "RoleID", "CreateDate", "ModifiedDate"}

    ''' <summary>
    ''' Turns a comma-separated sort text into a safe ORDER BY list. For example, "userid desc,
    ''' [UserPrivilages].[CreateDate]" becomes "[UserID] DESC, [CreateDate]". Any item that fails a
    ''' check throws an ApplicationException instead of being skipped.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' Nothing and "" are rejected here. Whitespace-only text gets past this check but fails
        ' the token count below.
        If String.IsNullOrEmpty(strOrderBy) Then
            Throw New ApplicationException("Sort expression is empty.")
        End If
        Dim lstParts As New List(Of String)
        ' Each comma-separated piece is one sort item. A trailing comma, as in "UserID,", leaves
        ' an empty item with zero tokens, which throws below.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Splitting on spaces, tabs and line breaks with empty entries removed means any run
            ' of whitespace separates the column from the direction.
            Dim astrTokens As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' An item must be a column alone or a column plus one direction. "UserID DESC X" has
            ' three tokens and is rejected, and "Create Date" splits so that "Create" fails the
            ' column lookup.
            If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strColumn As String = astrTokens(0)
            ' An optional table prefix is stripped, bracketed or not and ignoring case. So
            ' "[UserPrivilages].RoleID" and "userprivilages.[RoleID]" both leave just the column
            ' part.
            If strColumn.StartsWith("[UserPrivilages].", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("[UserPrivilages].".Length)
            ElseIf strColumn.StartsWith("UserPrivilages.", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring("UserPrivilages.".Length)
            End If
            ' One pair of surrounding brackets is removed. The Length > 2 test leaves "[]" as it
            ' is, so that token then fails the lookup.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            Dim strName As String = strColumn
            ' Returns the whitelist entry itself, so "userid" resolves to "UserID", and Nothing
            ' when no entry matches.
            Dim strMatch As String = Array.Find(astrSortColumns, Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                ' The error reports the token as the caller typed it, prefix and brackets
                ' included.
                Throw New ApplicationException("Invalid sort column: " & astrTokens(0))
            End If
            Dim strDirection As String = ""
            If astrTokens.Length = 2 Then
                ' Only ASC and DESC are accepted, in any case, and they are normalised to upper
                ' case. With no direction token the item carries no keyword, and the server's
                ' default order applies.
                If String.Equals(astrTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrTokens(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " " & astrTokens(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrTokens(1))
                End If
            End If
            ' Each emitted part is built only from a whitelist entry and a fixed keyword, so no
            ' text from strOrderBy is copied into the SQL.
            lstParts.Add("[" & strMatch & "]" & strDirection)
        Next
        ' The parts keep the caller's order, since the first item is the primary sort key. Three
        ' items produce "[A], [B] DESC, [C]".
        Return Join(lstParts.ToArray(), ", ")
    End Function

End Class
