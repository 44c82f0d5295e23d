Option Strict On
Option Explicit On
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports DigitalPilingSystem.mdlDeclaration

Partial Friend NotInheritable Class clsDBUsers

    ''' <summary>
    ''' Overwrites every data column of the Users row whose UserID matches guidUserID, using a
    ''' connection it opens and closes itself. Nothing in any argument writes NULL to that column
    ''' rather than keeping the stored value: passing blnIsActive = Nothing sets IsActive to NULL.
    ''' To change only some columns, use the ParamArray overload instead.
    ''' </summary>
    Public Shared Sub Update(ByVal guidUserID As guid, ByVal strUserName As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strPassword As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strPositionDescription As String, ByVal blnIsActive As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date))
        Try
            Dim strSQL As String

            ' The statement always assigns all nine data columns, including CreatedDate, so
            ' callers must pass the existing creation date back in or it is replaced. UserID
            ' appears only in the WHERE clause and is never changed.
            strSQL = "UPDATE [Users] SET " & _
                "[UserName] = @UserName, " & _
                "[FirstName] = @FirstName, " & _
                "[LastName] = @LastName, " & _
                "[Password] = @Password, " & _
                "[LocationID] = @LocationID, " & _
                "[PositionDescription] = @PositionDescription, " & _
                "[IsActive] = @IsActive, " & _
                "[CreatedDate] = @CreatedDate, " & _
                "[ModifiedDate] = @ModifiedDate " & _
            "WHERE " & _
                "[UserID] = @UserID"

            ' g_strConnectionString comes from mdlDeclaration. Each call makes a new
            ' SqlConnection, so this overload cannot join a caller's transaction; the overloads
            ' that take scConnection and stTransaction exist for that.
            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' UserID is a non-nullable Guid, so it is bound directly with no DBNull
                    ' branch. A Guid that matches no row is not an error, as the next comments
                    ' show.
                    sqlCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    ' ADO.NET does not send a parameter whose Value is Nothing as a NULL, so each
                    ' reference-type argument that is Nothing is swapped for DBNull.Value. An
                    ' empty string is not Nothing and is stored as an empty NVarChar, not NULL.
                    If strUserName Is Nothing Then
                        sqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    End If
                    If strFirstName Is Nothing Then
                        sqlCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                    End If
                    If strLastName Is Nothing Then
                        sqlCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                    End If
                    If strPassword Is Nothing Then
                        sqlCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                    End If
                    ' For nullable arguments HasValue picks the branch. In the Else branch,
                    ' assigning the Nullable to Value boxes only its inner Guid, Boolean or Date.
                    ' For example, blnIsActive = True binds a Boolean True to the Bit parameter.
                    If Not guidLocationID.HasValue Then
                        sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    If strPositionDescription Is Nothing Then
                        sqlCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
                    End If
                    If Not blnIsActive.HasValue Then
                        sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                    End If
                    ' SqlDbType.DateTime holds only dates from the year 1753 through 9999. A Date
                    ' outside that range, such as Date.MinValue, fails when the command runs and
                    ' reaches the caller as the wrapped ApplicationException.
                    If Not dtCreatedDate.HasValue Then
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' The affected-row count is discarded. If no row has this UserID, the call
                    ' still returns normally and nothing tells the caller that zero rows changed.
                    sqlCommand.ExecuteNonQuery()
                End Using

                ' The explicit Close runs only on success. On an exception, the disposal at End
                ' Using still closes the connection before the Catch blocks run.
                sqlConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so it is not wrapped into the
            ' ApplicationException below and callers see the abort with its original type.
            Throw
        Catch ex As Exception
            ' Every other failure, including connection and SQL errors, becomes an
            ' ApplicationException whose message names the method and table. The original
            ' exception is kept as InnerException.
            Throw New ApplicationException("clsDBUsers.Update: Error updating record in table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates only the columns named by the supplied parameters. Each parameter name, minus its
    ''' '@', must equal a column name in Users. Columns that are not named keep their stored values.
    ''' </summary>
    Public Shared Sub Update(ByVal guidUserID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim lstFields As New List(Of String)
        Try
            ' The SET list is built from the parameter names alone, in the order the caller passes
            ' them. Values are never placed in the SQL text, only bound through the parameters.
            For Each spParam As SqlParameter In aspParams
                ' This exception is raised inside the Try, so the Catch below wraps it again. The
                ' caller therefore sees an ApplicationException whose message starts with the
                ' Update prefix and whose InnerException holds this one.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes only leading '@' characters. For example, "@FirstName" gives
                ' the fragment "[FirstName] = @FirstName".
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            ' For example, with @FirstName and @IsActive the result is "UPDATE [Users] SET
            ' [FirstName] = @FirstName, [IsActive] = @IsActive WHERE [UserID] = @UserID". With no
            ' parameters the SET list is empty, SQL Server rejects the text, and the error arrives
            ' wrapped.
            Dim strSQL As String =
                "UPDATE [Users] SET " &
                    String.Join(", ", lstFields.ToArray()) &
                " WHERE " &
                    "[UserID] = @UserID"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    ' The caller's SqlParameter objects are attached to this command's collection,
                    ' not duplicated. ADO.NET throws if a parameter is already held by another
                    ' command's collection, so a parameter object should not be passed to two
                    ' commands at once.
                    sqlCommand.Parameters.AddRange(aspParams)

                    sqlCommand.ExecuteNonQuery()
                End Using

                sqlConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Update: Error updating record in table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same full overwrite as the first overload, but on a connection owned by the caller. The
    ''' connection must already be open, because ExecuteNonQuery fails on a closed connection. This
    ''' method neither opens nor closes it.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidUserID As guid, ByVal strUserName As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strPassword As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strPositionDescription As String, ByVal blnIsActive As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date))
        Try
            Dim strSQL As String

            strSQL = "UPDATE [Users] SET " & _
                "[UserName] = @UserName, " & _
                "[FirstName] = @FirstName, " & _
                "[LastName] = @LastName, " & _
                "[Password] = @Password, " & _
                "[LocationID] = @LocationID, " & _
                "[PositionDescription] = @PositionDescription, " & _
                "[IsActive] = @IsActive, " & _
                "[CreatedDate] = @CreatedDate, " & _
                "[ModifiedDate] = @ModifiedDate " & _
            "WHERE " & _
                "[UserID] = @UserID"

            ' Only the command is disposed here, and scConnection stays open for the caller. If
            ' scConnection has a pending local transaction, SqlClient refuses to run a command
            ' that has no transaction, so that case needs the stTransaction overload.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                sqlCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                If strUserName Is Nothing Then
                    sqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If
                If strFirstName Is Nothing Then
                    sqlCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                If strLastName Is Nothing Then
                    sqlCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                If strPassword Is Nothing Then
                    sqlCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                If Not guidLocationID.HasValue Then
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPositionDescription Is Nothing Then
                    sqlCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
                End If
                If Not blnIsActive.HasValue Then
                    sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                If Not dtCreatedDate.HasValue Then
                    sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Update: Error updating record in table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial-column update on a caller-owned, already open connection. It uses the same
    ''' name-to-column rules and the same empty-list behavior as the ParamArray overload above it.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidUserID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim lstFields As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            Dim strSQL As String =
                "UPDATE [Users] SET " &
                    String.Join(", ", lstFields.ToArray()) &
                " WHERE " &
                    "[UserID] = @UserID"

            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                sqlCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                sqlCommand.Parameters.AddRange(aspParams)

                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Update: Error updating record in table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full overwrite run inside stTransaction. The change becomes permanent only when the caller
    ''' commits, and a rollback undoes it. The caller owns both the connection and the transaction.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As guid, ByVal strUserName As String, ByVal strFirstName As String, ByVal strLastName As String, ByVal strPassword As String, ByVal guidLocationID As Nullable(Of Guid), ByVal strPositionDescription As String, ByVal blnIsActive As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of Date), ByVal dtModifiedDate As Nullable(Of Date))
        Try
            Dim strSQL As String

            strSQL = "UPDATE [Users] SET " & _
                "[UserName] = @UserName, " & _
                "[FirstName] = @FirstName, " & _
                "[LastName] = @LastName, " & _
                "[Password] = @Password, " & _
                "[LocationID] = @LocationID, " & _
                "[PositionDescription] = @PositionDescription, " & _
                "[IsActive] = @IsActive, " & _
                "[CreatedDate] = @CreatedDate, " & _
                "[ModifiedDate] = @ModifiedDate " & _
            "WHERE " & _
                "[UserID] = @UserID"

            ' Passing stTransaction to the constructor sets SqlCommand.Transaction. SqlClient
            ' requires this transaction to belong to scConnection, and a mismatch makes
            ' ExecuteNonQuery throw, which ends in the wrapped ApplicationException.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                If strUserName Is Nothing Then
                    sqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                End If
                If strFirstName Is Nothing Then
                    sqlCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
                End If
                If strLastName Is Nothing Then
                    sqlCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
                End If
                If strPassword Is Nothing Then
                    sqlCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
                End If
                If Not guidLocationID.HasValue Then
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPositionDescription Is Nothing Then
                    sqlCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
                End If
                If Not blnIsActive.HasValue Then
                    sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                End If
                If Not dtCreatedDate.HasValue Then
                    sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Update: Error updating record in table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial-column update enlisted in stTransaction. It combines the SET-list building of the
    ''' ParamArray overload with the transaction rules of the overload above.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim lstFields As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            Dim strSQL As String =
                "UPDATE [Users] SET " &
                    String.Join(", ", lstFields.ToArray()) &
                " WHERE " &
                    "[UserID] = @UserID"

            ' The command uses the caller's transaction, so this update is committed or rolled
            ' back together with the caller's other work on scConnection.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                sqlCommand.Parameters.AddRange(aspParams)

                sqlCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Update: Error updating record in table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row of the whole Users table as a clsDrUsers, or Nothing when the table is
    ''' empty.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrUsers
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            ' The query has no WHERE and no ORDER BY. Fill loads every row, and which row ends up
            ' first is whatever order SQL Server returns, which is not fixed.
            strSQL = "SELECT " & _
                "[UserID], " & _
                "[UserName], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Password], " & _
                "[LocationID], " & _
                "[PositionDescription], " & _
                "[IsActive], " & _
                "[CreatedDate], " & _
                "[ModifiedDate] " & _
            "FROM [Users]"

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        Using dtDataTable As New clsDtUsers
                            ' Fill opens no connection of its own here because sqlConnection is
                            ' already open. It adds every returned row to the typed clsDtUsers
                            ' table.
                            sdaDataAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then
                                ' CType assumes clsDtUsers creates its rows as clsDrUsers. Only
                                ' Rows(0) is returned, and any further matches are dropped without
                                ' notice.
                                GetDataRow = CType(dtDataTable.Rows(0), clsDrUsers)
                            End If
                        End Using
                    End Using
                End Using

                sqlConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first Users row whose columns equal every supplied parameter, or Nothing if no
    ''' row matches. With no parameters it behaves like the overload above and takes the first row
    ''' of the whole table.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrUsers
        GetDataRow = Nothing
        Try
            Dim lstCriteria As New List(Of String)
            Dim strSQL As String =
                "SELECT " &
                    "[UserID], " &
                    "[UserName], " &
                    "[FirstName], " &
                    "[LastName], " &
                    "[Password], " &
                    "[LocationID], " &
                    "[PositionDescription], " &
                    "[IsActive], " &
                    "[CreatedDate], " &
                    "[ModifiedDate] " &
                "FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips '@' from both ends of the name, so "@UserName" maps to column
                ' [UserName]. Each criterion is an exact equality match.
                lstCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            ' Criteria are joined with " AND ", so a row must match all of them. For example,
            ' @UserName and @IsActive give "WHERE [UserName] = @UserName AND [IsActive] =
            ' @IsActive". An empty list adds no WHERE clause.
            If lstCriteria.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    ' The same parameter objects bound in the criteria are attached here. Their
                    ' names must stay exactly as they were when the WHERE text was built.
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        Using dtDataTable As New clsDtUsers
                            sdaDataAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then
                                GetDataRow = CType(dtDataTable.Rows(0), clsDrUsers)
                            End If
                        End Using
                    End Using
                End Using

                sqlConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Like GetDataRow, but string-valued parameters are matched with LIKE. Callers supply the
    ''' wildcards themselves, such as "%" and "_", inside the value.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrUsers
        GetDataRowLike = Nothing
        Try
            Dim lstCriteria As New List(Of String)
            Dim strSQL As String =
                "SELECT " &
                    "[UserID], " &
                    "[UserName], " &
                    "[FirstName], " &
                    "[LastName], " &
                    "[Password], " &
                    "[LocationID], " &
                    "[PositionDescription], " &
                    "[IsActive], " &
                    "[CreatedDate], " &
                    "[ModifiedDate] " &
                "FROM [Users]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The operator depends on the runtime type of Value, not on the declared
                ' SqlDbType. For example, @LastName = "Sm%" gives "[LastName] LIKE @LastName" and
                ' matches names starting with Sm. A string with no wildcard acts as an equality
                ' test.
                If TypeOf (spParam.Value) Is String Then
                    lstCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values that are not strings, including Guid, Boolean and Date, use "=". A
                    ' Value of DBNull also lands here, and under SQL Server's default ANSI_NULLS
                    ' setting "= NULL" matches no row.
                    lstCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            ' Mixed criteria are joined with AND. For example, "[LastName] LIKE @LastName AND
            ' [IsActive] = @IsActive" returns the first active user whose last name fits the
            ' pattern.
            If lstCriteria.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            Using sqlConnection As New SqlConnection(g_strConnectionString)
                sqlConnection.Open()

                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(sqlCommand)
                        Using dtDataTable As New clsDtUsers
                            sdaDataAdapter.Fill(dtDataTable)

                            If dtDataTable.Rows.Count > 0 Then
                                GetDataRowLike = CType(dtDataTable.Rows(0), clsDrUsers)
                            End If
                        End Using
                    End Using
                End Using

                sqlConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & ex.Message, ex)
        End Try
    End Function

End Class
