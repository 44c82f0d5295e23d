' Reads rows of the Users table through a SqlConnection and SqlTransaction that the caller
' supplies, and returns them as a clsDtUsers table or a clsDsUsers data set. Every query selects
' the same ten columns. The overloads differ in the WHERE clause, which is either a fixed UserID
' match or is built from the names of the SqlParameter objects passed in. They also differ in
' whether an ORDER BY text is appended after it passes ValidateOrderByClause. Each method runs one
' command inside Using blocks, so the command and adapter are disposed while the connection and
' transaction stay with the caller.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBUsers

       ''' <summary>
       ''' Rejects any sort text other than column names with an optional ASC or DESC, separated by
       ''' commas. Quotes, semicolons, parentheses and dashes therefore never
       ''' reach the ORDER BY. Other words after a name fail. For example, "[LastName] DESC,
       ''' [FirstName]" passes, while "LastName; x" fails on the semicolon. An empty string fails
       ''' because the pattern needs at least one column, and Nothing makes Regex.IsMatch throw
       ''' ArgumentNullException. Column names are not checked against the table, so an unknown
       ''' name fails only when the command runs.
       ''' </summary>
       Private Shared Sub ValidateOrderByClause(ByVal strOrderBy As String)
           'Only column names, brackets, dots, commas, spaces and sort directions are allowed
           If Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*\s*$") Then
               ' Callers invoke this inside their own Try, so this exception reaches them wrapped
               ' in a second ApplicationException whose message adds the method label and table
               ' name and whose InnerException is this one.
               Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
           End If
       End Sub

       ''' <summary>
       ''' Returns matching Users rows in a clsDtUsers, filtered by the parameters and sorted by
       ''' strOrderBy. Each parameter names its own column: the @ is trimmed off and the rest is put
       ''' in brackets. A String value is compared with LIKE, so the caller's % and _ wildcards
       ''' apply. Any other value, including Nothing or DBNull, is compared with =. With no
       ''' parameters there is no WHERE, and all rows come back sorted.
       ''' </summary>
       Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDtUsers
           'Throws System.Exception if error occurs
           Try
               Dim alstrWhere As New List(Of String)
               ' The column list is fixed and repeated in every query, so the returned columns
               ' come in this order whatever the filter is.
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   ' Checked before any SQL runs, because the same name serves both as column name
                   ' and as placeholder; without the @ SQL Server would read the placeholder as a
                   ' column name, not a parameter.
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   If TypeOf spCurParam.Value Is String Then
                       ' For @LastName = "Sm%" this adds [LastName] LIKE @LastName, which matches
                       ' Smith and Smyth; Trim also strips any trailing @ characters from the
                       ' column part.
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] LIKE " & spCurParam.ParameterName)
                   Else
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
                   End If
               Next
               ' Count is zero only when the ParamArray is empty, and then the SQL gets no WHERE
               ' at all.
               If alstrWhere.Count > 0 Then
                   ' Example: @LastName = "Sm%" and @IsActive = True give WHERE [LastName] LIKE
                   ' @LastName AND [IsActive] = @IsActive, so every condition must hold for a row
                   ' to match.
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If
               ' Validated after the WHERE is built, so a bad parameter name is reported before a
               ' bad sort text; in either case nothing has reached the server yet.
               ValidateOrderByClause(strOrderBy)
               strSql &= " ORDER BY " & strOrderBy

               ' stTransaction may be Nothing when the connection has no pending local
               ' transaction; when it has one, SqlClient refuses to run a command that is not
               ' enlisted in that transaction.
               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   ' The same SqlParameter objects are added, so their names line up exactly with
                   ' the placeholders written into the WHERE text.
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim dt As New clsDtUsers()
                       ' Fill opens the connection if it is closed and closes it again afterwards,
                       ' and leaves an open connection open. Zero matches give an empty table, not
                       ' an exception.
                       sdaAdapater.Fill(dt)
                       Return dt
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               ' Rethrown unchanged so that an aborting thread is not reported as a data error by
               ' the wrapper below.
               Throw
           Catch exc As System.Exception
               ' Wraps every other failure, including the ApplicationException thrown above for a
               ' bad parameter name or sort text; exc is kept as InnerException so the first error
               ' and its stack survive.
               Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Loads the Users rows whose UserID equals guidUserID into a clsDtUsers; no match gives an
       ''' empty table.
       ''' </summary>
       Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As Guid) As clsDtUsers
           'Throws System.Exception if error occurs

           Try
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   ' AddWithValue infers the parameter type from the Guid, so the value is sent as
                   ' a uniqueidentifier and compared exactly.
                   scmCommand.Parameters.AddWithValue("@UserID", guidUserID)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim dt As New clsDtUsers()
                       sdaAdapater.Fill(dt)
                       ' Returning inside the Using blocks still disposes the adapter and command
                       ' before the table reaches the caller; the filled DataTable does not need
                       ' them afterwards.
                       Return dt
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Same lookup by UserID as GetDataTable, with the validated sort text appended after the
       ''' WHERE.
       ''' </summary>
       Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As Guid) As clsDtUsers
           'Throws System.Exception if error occurs

           Try
               ' Runs before the SQL string is built, so a rejected sort text fails without
               ' touching the connection.
               ValidateOrderByClause(strOrderBy)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID ORDER BY " & strOrderBy

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddWithValue("@UserID", guidUserID)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim dt As New clsDtUsers()
                       sdaAdapater.Fill(dt)
                       Return dt
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Loads the whole Users table, unsorted, into a clsDsUsers; row order is whatever the
       ''' server returns.
       ''' </summary>
       Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       ' The name "Users" makes Fill put the rows into the data set's table of
                       ' that name, and creates that table if the data set lacks it.
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Whole Users table ordered by strOrderBy; since there is no WHERE, the sort text is the
       ''' only variable part of the SQL.
       ''' </summary>
       Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               ValidateOrderByClause(strOrderBy)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] ORDER BY " & strOrderBy

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Unlike the Like overloads, every condition here uses =, even for String values, so "Sm%"
       ''' matches only a stored value equal to that exact text.
       ''' </summary>
       Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               Dim alstrWhere As New List(Of String)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   ' Example: @UserName = "admin" and @LocationID = 3 give WHERE [UserName] =
                   ' @UserName AND [LocationID] = @LocationID.
                   alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
               Next
               If alstrWhere.Count > 0 Then
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Same equality filter as the ParamArray GetDataSet, plus ORDER BY; the parameter loop runs
       ''' first, then the sort check, and only then the command.
       ''' </summary>
       Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               Dim alstrWhere As New List(Of String)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
               Next
               If alstrWhere.Count > 0 Then
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If
               ValidateOrderByClause(strOrderBy)
               ' Example: "[LastName] DESC" yields SELECT ... FROM [Users] WHERE ... ORDER BY
               ' [LastName] DESC.
               strSql &= " ORDER BY " & strOrderBy

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Data set form of the LIKE or = filter used by GetDataTableLikeSort, without sorting.
       ''' </summary>
       Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers
           'Throws System.Exception if error occurs
           Try
               Dim alstrWhere As New List(Of String)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   ' The choice rests on the runtime type of Value: a String stored as Object
                   ' still gets LIKE, while a number, date or Guid gets =.
                   If TypeOf spCurParam.Value Is String Then
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] LIKE " & spCurParam.ParameterName)
                   Else
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
                   End If
               Next
               If alstrWhere.Count > 0 Then
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Combines the LIKE or = filter with a validated ORDER BY and fills the data set's Users
       ''' table.
       ''' </summary>
       Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers
           'Throws System.Exception if error occurs
           Try
               Dim alstrWhere As New List(Of String)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   If TypeOf spCurParam.Value Is String Then
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] LIKE " & spCurParam.ParameterName)
                   Else
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
                   End If
               Next
               If alstrWhere.Count > 0 Then
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If
               ValidateOrderByClause(strOrderBy)
               strSql &= " ORDER BY " & strOrderBy

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Same SQL as GetDataTable by UserID, but fills the Users table of a clsDsUsers instead of
       ''' returning a bare table.
       ''' </summary>
       Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As Guid) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddWithValue("@UserID", guidUserID)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Same query and result as the GetDataSet overload that takes a Guid; only the label in the
       ''' error message differs. Nothing in the SQL limits the result to one row.
       ''' </summary>
       Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As Guid) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddWithValue("@UserID", guidUserID)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' Equality filter identical to the ParamArray GetDataSet. With no parameters it returns
       ''' every row of the table, not a single record.
       ''' </summary>
       Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers
           'Throws System.Exception if error occurs

           Try
               Dim alstrWhere As New List(Of String)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
               Next
               If alstrWhere.Count > 0 Then
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

       ''' <summary>
       ''' LIKE or = filter as in GetDataSetLike, unsorted. Errors are wrapped under the GetRecord
       ''' label.
       ''' </summary>
       Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsUsers
           'Throws System.Exception if error occurs
           Try
               Dim alstrWhere As New List(Of String)
               Dim strSql As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
               For Each spCurParam As SqlParameter In aspParams
                   If Not spCurParam.ParameterName.StartsWith("@") Then
                       Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurParam.ParameterName)
                   End If
                   If TypeOf spCurParam.Value Is String Then
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] LIKE " & spCurParam.ParameterName)
                   Else
                       alstrWhere.Add("[" & spCurParam.ParameterName.Trim("@"c) & "] = " & spCurParam.ParameterName)
                   End If
               Next
               If alstrWhere.Count > 0 Then
                   strSql &= " WHERE " & [String].Join(" AND ", alstrWhere.ToArray())
               End If

               Using scmCommand As New SqlCommand(strSql, scConnection, stTransaction)
                   scmCommand.Parameters.AddRange(aspParams)

                   Using sdaAdapater As New SqlDataAdapter(scmCommand)
                       Dim ds As New clsDsUsers()
                       sdaAdapater.Fill(ds, "Users")
                       Return ds
                   End Using
               End Using
           Catch exc As System.Threading.ThreadAbortException
               Throw
           Catch exc As System.Exception
               Throw New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & exc.Message, exc)
           End Try
       End Function

   End Class
