Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBUsers

    ''' <summary>
    ''' Opens its own connection from g_strConnectionString, runs the parameterized DELETE and
    ''' closes the connection again. The WHERE clause targets one UserID, so at most the matching
    ''' rows for that key are removed. If no row matches, ExecuteNonQuery simply affects zero rows
    ''' and the method returns without error. Any failure other than a thread abort is rethrown as
    ''' an ApplicationException that keeps the original exception as InnerException.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidUserID As Guid)
        Try
            'create the delete sql statement
            Dim strDeleteSQL As String = "DELETE FROM [Users] WHERE [UserID] = @UserID"

            ' The Using block disposes the connection even when Open or ExecuteNonQuery throws, so
            ' the explicit Close further down only runs on the success path.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(cmdText:=strDeleteSQL, connection:=scConnection)
                    ' AddWithValue infers the SQL type from the .NET type, so the Guid is sent as
                    ' a uniqueidentifier parameter and the value is never spliced into the SQL
                    ' text.
                    scCommand.Parameters.AddWithValue(parameterName:="@UserID", value:=guidUserID)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A bare Throw rethrows the abort with its original stack trace. This clause must stay
            ' above Catch ex As Exception, because Visual Basic uses the first Catch whose type
            ' matches, and otherwise the abort would be wrapped.
            Throw
        Catch ex As Exception
            ' For example, a command timeout whose message is "Timeout expired" surfaces as:
            ' clsDBUsers.Delete: Error deleting data from table "Users": Timeout expired, with the
            ' SqlException kept as InnerException.
            Throw New ApplicationException("clsDBUsers.Delete: " & "Error deleting data from table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same DELETE on a connection the caller owns. This overload neither opens nor closes
    ''' scConnection, so the caller must pass it already open and is responsible for closing it.
    ''' Passing a closed connection makes ExecuteNonQuery throw, and that error is wrapped like any
    ''' other. This lets several statements share one connection.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal guidUserID As Guid)
        Try
            'create the delete sql statement
            Dim strDeleteSQL As String = "DELETE FROM [Users] WHERE [UserID] = @UserID"

            ' Only the command is disposed here; the caller's connection stays open after the
            ' Using block ends.
            Using scCommand As New SqlClient.SqlCommand(cmdText:=strDeleteSQL, connection:=scConnection)
                scCommand.Parameters.AddWithValue(parameterName:="@UserID", value:=guidUserID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Delete: " & "Error deleting data from table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the DELETE in the caller's transaction, so the row removal commits or rolls back
    ''' together with the caller's other work. SqlClient requires every command on a connection with
    ''' a pending local transaction to carry that transaction, and stTransaction must belong to
    ''' scConnection. Opening, committing and closing are all left to the caller.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidUserID As Guid)
        Try
            'create the delete sql statement
            Dim strDeleteSQL As String = "DELETE FROM [Users] WHERE [UserID] = @UserID"

            ' Passing transaction: binds the command to stTransaction; without it, ExecuteNonQuery
            ' would fail while that transaction is pending on the connection.
            Using scCommand As New SqlClient.SqlCommand(cmdText:=strDeleteSQL, connection:=scConnection, transaction:=stTransaction)
                scCommand.Parameters.AddWithValue(parameterName:="@UserID", value:=guidUserID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.Delete: " & "Error deleting data from table ""Users"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the UserID for a user name. It returns Guid.Empty when no row matches, so callers
    ''' detect an unknown name by comparing against Guid.Empty rather than Nothing. If several rows
    ''' share the name, ExecuteScalar yields only the first column of the first row returned, and
    ''' the query has no ORDER BY.
    ''' </summary>
    Public Shared Function GetUserID(ByVal strUserName As String) As Guid
        'create the get user id 
        Dim dsUserId As New DataSet
        Dim dtUserId As Guid

        Try
            Dim strSQL As String = "SELECT [UserID] FROM [Users] WHERE [UserName] = @UserName"

            Using sqlCNN As New SqlConnection(g_strConnectionString)
                Dim sqlCMD As New SqlClient.SqlCommand(strSQL, sqlCNN)
                sqlCNN.Open()
                sqlCMD.Parameters.Add(New SqlClient.SqlParameter("@UserName", strUserName))

                ' ExecuteScalar returns Nothing only when the query produces no rows. A matching
                ' row whose UserID is NULL yields DBNull.Value instead, which fails the Guid
                ' conversion below and surfaces through the Catch.
                Dim tempUserName = sqlCMD.ExecuteScalar

                If tempUserName Is Nothing Then
                    ' Assigning Nothing to a Guid structure stores Guid.Empty. This is the
                    ' not-found result.
                    dtUserId = Nothing
                Else
                    dtUserId = CType(tempUserName, Guid)
                End If

                sqlCNN.Close()
            End Using

        Catch ex As Exception
            dtUserId = Nothing
            ' The new exception carries only the original message text; the original exception is
            ' not attached as InnerException.
            Throw New Exception("clsDBUsers - GetUserID: " & ex.Message)
        End Try
        Return dtUserId
    End Function

    ''' <summary>
    ''' Returns the Users rows whose UserName and Password both equal the supplied values, as a
    ''' DataTable named "Users". Matching is done by SQL Server, so case sensitivity follows the
    ''' columns' collation. When nothing matches, the result is an empty table rather than Nothing,
    ''' so callers test Rows.Count. The returned columns include Password and IsActive, so callers
    ''' can check the account status after a match.
    ''' </summary>
    Public Shared Function GetUserInfo(ByVal strUserName As String, ByVal strPassword As String) As DataTable

        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT [UserID], [FirstName], [LastName], [Password], [IsActive] FROM [Users] WHERE [UserName] = @UserName AND [Password] =@Password"

            Using sqlCNN As New SqlConnection(g_strConnectionString)
                sqlCNN.Open()

                Using sqlCMD As New SqlClient.SqlCommand(strSQL, sqlCNN)
                    sqlCMD.Parameters.Add(New SqlClient.SqlParameter("@UserName", strUserName))
                    sqlCMD.Parameters.Add(New SqlClient.SqlParameter("@Password", strPassword))

                    ' Fill opens nothing itself here because the connection is already open, and
                    ' it leaves that connection open for the explicit Close below.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlCMD)
                        dt = New DataTable("Users")
                        sqlDA.Fill(dt)
                    End Using
                End Using

                sqlCNN.Close()
            End Using

        Catch ex As Exception
            ' Only the message text of the original exception is carried forward; no
            ' InnerException is set.
            Throw New Exception("clsDBUsers - GetUserID: " & ex.Message)
        End Try
        Return dt
    End Function


    ''' <summary>
    ''' Searches users by name patterns. strFirstName and strLastName are bound as LIKE patterns
    ''' exactly as given, and no wildcards are added here. A caller passes "%" to match every name,
    ''' or "Jo%" to match names beginning with Jo. When isActive is True, only rows with IsActive =
    ''' 1 are returned. When it is False, no IsActive filter is applied at all, so active and
    ''' inactive users both come back. The result is a table named "User" whose aliased columns
    ''' "First Name", "Last Name" and "Position" are ready for display.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal strFirstName As String, ByVal strLastName As String, ByVal isActive As Boolean) As DataTable
        Dim dtTable As DataTable
        Try
            Dim strSQL As String
            If isActive = True Then
                strSQL = "SELECT u.[UserID], u.[UserName] " & _
                                                               ", u.[FirstName] as [First Name]" & _
                                                               ", u.[LastName] as [Last Name]" & _
                                                               ", u.[PositionDescription] as [Position]" & _
                                                               ", u.[IsActive] " & _
                                                               "FROM [Users] as u " & _
                                                               "WHERE u.[IsActive] = @IsActive AND u.[FirstName] LIKE @FirstName AND u.[LastName] LIKE @LastName"
            Else
                ' This branch omits the IsActive condition entirely instead of testing for
                ' inactive rows; its SQL has no @IsActive placeholder.
                strSQL = "SELECT u.[UserID], u.[UserName] " & _
                                                                                   ", u.[FirstName] as [First Name]" & _
                                                                                   ", u.[LastName] as [Last Name]" & _
                                                                                   ", u.[PositionDescription] as [Position]" & _
                                                                                   ", u.[IsActive] " & _
                                                                                   "FROM [Users] as u " & _
                                                                                   " WHERE u.[FirstName] LIKE @FirstName AND u.[LastName] LIKE @LastName"

            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(cmdText:=strSQL, connection:=scConnection)
                    ' @IsActive is only added in the branch whose SQL references it. Because this
                    ' branch runs only when isActive is True, the bound value is always True.
                    If isActive = True Then
                        scCommand.Parameters.Add(New SqlClient.SqlParameter("@IsActive", isActive))
                    End If
                    scCommand.Parameters.Add(New SqlClient.SqlParameter("@FirstName", strFirstName))
                    scCommand.Parameters.Add(New SqlClient.SqlParameter("@LastName", strLastName))

                    Using daAdapter As New SqlClient.SqlDataAdapter(selectCommand:=scCommand)
                        ' The table is named "User" here, while GetUserInfo names its table
                        ' "Users"; code that looks tables up by name must use the matching one.
                        dtTable = New DataTable(tableName:="User")
                        daAdapter.Fill(dataTable:=dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBUser.GetDataTable: " & "Error retrieving data from table ""User"": " & ex.Message, ex)
        End Try

        Return (dtTable)
    End Function

    ''' <summary>
    ''' Returns every Users row whose SyncedUTCDate is NULL, meaning rows not yet marked as synced.
    ''' Filling a DataSet with no table mappings puts the rows in a single table that ADO.NET names
    ''' "Table". The caller reaches the rows through Tables(0) or Tables("Table"), and that table is
    ''' empty when all users are synced.
    ''' </summary>
    Friend Shared Function GetUnSyncedUsers() As DataSet
        Dim dsTable As DataSet
        Dim prmCollection As List(Of String)

        Try
            prmCollection = New List(Of String)

            ' The column list is fixed, so adding a column to Users does not change what this
            ' method returns until it is listed here.
            Dim strSQL As String = "SELECT [UserID], [RoleID], [UserName], [FirstName], [LastName]" & _
                                    ", [Password], [LocationID], [IsActive], [CreatedDate], [SyncedUTCDate] " & _
                                    "FROM [Users] WHERE [SyncedUTCDate] IS NULL"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(cmdText:=strSQL, connection:=scConnection)
                    Using daAdapter As New SqlClient.SqlDataAdapter(selectCommand:=scCommand)
                        dsTable = New DataSet()
                        daAdapter.Fill(dataSet:=dsTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBUsers.GetDataSet: " & "Error retrieving data from table ""Users"": " & ex.Message, ex)
        End Try

        Return (dsTable)
    End Function

    Friend Shared Function CheckExistForUpdating(ByVal guidUserID As Guid, ByVal strUserName As String) As Boolean
        Dim User As DataTable

        Try
            Dim strSQL As String = "SELECT [UserID], [UserName] FROM [Users] WHERE [UserID] <> @UserID AND [UserName] = @UserName"

            Using sqlCNN As New SqlConnection(g_strConnectionString)
                sqlCNN.Open()

                Using sqlCMD As New SqlClient.SqlCommand(strSQL, sqlCNN)
                    sqlCMD.Parameters.Add(New SqlClient.SqlParameter("@UserID", guidUserID))
                    sqlCMD.Parameters.Add(New SqlClient.SqlParameter("@UserName", strUserName))

                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlCMD)
                        User = New DataTable("User")
                        sqlDA.Fill(User)
                        ' Returning from inside the nested Using blocks still disposes the
                        ' adapter, command and connection, so no explicit Close is needed on this
                        ' path.
                        If User.Rows.Count > 0 Then
                            Return True
                        Else
                            Return False
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBUser.CheckExistForUpdating: " & "Error retrieving data from table ""User"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Strongly typed table over the Users columns, whose rows are always clsDrUsers. InitClass
    ''' creates the ten columns for a new table, while InitVars re-reads them by name after Clone or
    ''' deserialization. The cached column fields must be set by one of these two before the row
    ''' properties are used.
    ''' </summary>
    Friend Class clsDtUsers
        Inherits TypedTableBase(Of clsDrUsers)

        ''' <summary>
        ''' Column references are cached so that each clsDrUsers accessor reads the column directly
        ''' instead of looking it up by name on every call.
        ''' </summary>
        Private m_dcUserID As DataColumn
        Private m_dcUserName As DataColumn
        Private m_dcFirstName As DataColumn
        Private m_dcLastName As DataColumn
        Private m_dcPassword As DataColumn
        Private m_dcLocationID As DataColumn
        Private m_dcPositionDescription As DataColumn
        Private m_dcIsActive As DataColumn
        Private m_dcCreatedDate As DataColumn
        Private m_dcModifiedDate As DataColumn

        ''' <summary>
        ''' BeginInit and EndInit bracket the column creation in InitClass, so the table's schema is
        ''' set up as a single initialization.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Users"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings from table; it adds no columns and calls neither
        ''' InitClass nor InitVars. table must belong to a DataSet, because table.DataSet is
        ''' dereferenced below.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName

            ' Each setting is copied only when it differs from the owning DataSet's value, so a
            ' table that merely inherits its DataSet's settings keeps inheriting them.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then Me.CaseSensitive = table.CaseSensitive
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then Me.Locale = table.Locale
            If table.Namespace <> table.DataSet.Namespace Then Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Used when the table is deserialized. The base constructor restores the columns from
        ''' info, and InitVars then points the cached fields at those restored columns by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return (Me.m_dcUserID)
            End Get
        End Property

        Public ReadOnly Property UserNameColumn() As DataColumn
            Get
                Return (Me.m_dcUserName)
            End Get
        End Property

        Public ReadOnly Property FirstNameColumn() As DataColumn
            Get
                Return (Me.m_dcFirstName)
            End Get
        End Property

        Public ReadOnly Property LastNameColumn() As DataColumn
            Get
                Return (Me.m_dcLastName)
            End Get
        End Property

        Public ReadOnly Property PasswordColumn() As DataColumn
            Get
                Return (Me.m_dcPassword)
            End Get
        End Property

        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return (Me.m_dcLocationID)
            End Get
        End Property

        Public ReadOnly Property PositionDescriptionColumn() As DataColumn
            Get
                Return (Me.m_dcPositionDescription)
            End Get
        End Property

        Public ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return (Me.m_dcIsActive)
            End Get
        End Property

        Public ReadOnly Property CreatedDateColumn() As DataColumn
            Get
                Return (Me.m_dcCreatedDate)
            End Get
        End Property

        Public ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return (Me.m_dcModifiedDate)
            End Get
        End Property

        ''' <summary>
        ''' Mirrors Rows.Count, including rows that are marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return (Me.Rows.Count)
            End Get
        End Property

        ''' <summary>
        ''' The cast always succeeds, because NewRowFromBuilder makes every row in this table a
        ''' clsDrUsers. An index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrUsers
            Get
                Return (CType(Me.Rows(index), clsDrUsers))
            End Get
        End Property

        ''' <summary>
        ''' These typed events repeat the base DataTable row events, with the row already cast to
        ''' clsDrUsers in the event arguments.
        ''' </summary>
        Public Event UsersRowChanging As UsersRowChangeEventHandler
        Public Event UsersRowChanged As UsersRowChangeEventHandler
        Public Event UsersRowDeleting As UsersRowChangeEventHandler
        Public Event UsersRowDeleted As UsersRowChangeEventHandler

        Public Delegate Sub UsersRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtUsersRowChangeEventArgs)

        ''' <summary>
        ''' Adding a row that already belongs to another table, or that is already in this one,
        ''' throws from Rows.Add.
        ''' </summary>
        Public Overloads Sub AddUsersRow(ByVal row As clsDrUsers)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds and adds a row from values. The array order must match the column order created
        ''' in InitClass (UserID, UserName, FirstName, LastName, Password, LocationID,
        ''' PositionDescription, IsActive, CreatedDate, ModifiedDate). Reordering either list would
        ''' put values in the wrong columns or fail type conversion. No primary key is defined, so a
        ''' second row with the same UserID is accepted.
        ''' </summary>
        Public Overloads Function AddUsersRow(ByVal UserID As Guid, ByVal UserName As String, ByVal FirstName As String, ByVal LastName As String _
                                              , ByVal Password As String, ByVal LocationID As Guid, ByVal PositionDescription As String _
                                              , ByVal IsActive As Boolean, ByVal CreatedDate As Date, ByVal ModifiedDate As Date) As clsDrUsers
            Dim rowUsersRow As clsDrUsers = CType(Me.NewRow, clsDrUsers)
            Dim columnValuesArray() As Object = New Object() {UserID, UserName, FirstName, LastName, Password _
                                                             , LocationID, PositionDescription _
                                                             , IsActive, CreatedDate, ModifiedDate}
            rowUsersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowUsersRow)
            Return (rowUsersRow)
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into a new instance obtained from CreateInstance.
        ''' InitVars then points the clone's cached fields at the clone's own columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtUsers = CType(MyBase.Clone, clsDtUsers)
            cln.InitVars()
            Return (cln)
        End Function

        ''' <summary>
        ''' Makes DataTable operations such as Clone and Copy produce a clsDtUsers rather than a
        ''' plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return (New clsDtUsers())
        End Function

        ''' <summary>
        ''' Looks each column up by name. A name that is absent from the table leaves the matching
        ''' field Nothing, and the row property that uses that field then fails when called.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcUserID = MyBase.Columns("UserID")
            Me.m_dcUserName = MyBase.Columns("UserName")
            Me.m_dcFirstName = MyBase.Columns("FirstName")
            Me.m_dcLastName = MyBase.Columns("LastName")
            Me.m_dcPassword = MyBase.Columns("Password")
            Me.m_dcLocationID = MyBase.Columns("LocationID")
            Me.m_dcPositionDescription = MyBase.Columns("PositionDescription")
            Me.m_dcIsActive = MyBase.Columns("IsActive")
            Me.m_dcCreatedDate = MyBase.Columns("CreatedDate")
            Me.m_dcModifiedDate = MyBase.Columns("ModifiedDate")
        End Sub

        ''' <summary>
        ''' Defines the schema, and the order of the Add calls fixes the ItemArray order used by
        ''' AddUsersRow. UserID is the only column that rejects DBNull; every other column accepts
        ''' it.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcUserID = New DataColumn("UserID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcUserID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcUserID)
            Me.m_dcUserName = New DataColumn("UserName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcUserName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcUserName)
            Me.m_dcFirstName = New DataColumn("FirstName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFirstName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFirstName)
            Me.m_dcLastName = New DataColumn("LastName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcLastName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcLastName)
            Me.m_dcPassword = New DataColumn("Password", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPassword.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPassword)
            Me.m_dcLocationID = New DataColumn("LocationID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcLocationID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcLocationID)
            Me.m_dcPositionDescription = New DataColumn("PositionDescription", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPositionDescription.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcPositionDescription)
            Me.m_dcIsActive = New DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcIsActive.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsActive)
            Me.m_dcCreatedDate = New DataColumn("CreatedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcCreatedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcCreatedDate)
            Me.m_dcModifiedDate = New DataColumn("ModifiedDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.m_dcModifiedDate.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcModifiedDate)
        End Sub

        ''' <summary>
        ''' The cast is valid because NewRow builds rows through NewRowFromBuilder. The new row is
        ''' detached until it is added to Rows.
        ''' </summary>
        Public Function NewUsersRow() As clsDrUsers
            Return (CType(Me.NewRow, clsDrUsers))
        End Function

        ''' <summary>
        ''' The framework calls this override for every new row, which makes every row in this table
        ''' a clsDrUsers.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return (New clsDrUsers(builder))
        End Function

        ''' <summary>
        ''' Tells the base table which row class it holds, matching the type made in
        ''' NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return (GetType(clsDrUsers))
        End Function

        ''' <summary>
        ''' The base handler runs first, so the standard RowChanged subscribers are notified before
        ''' the typed event. UsersRowChangedEvent is the hidden backing delegate Visual Basic
        ''' creates for the event; testing it avoids building event arguments when nobody is
        ''' subscribed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.UsersRowChangedEvent) Is Nothing) Then
                RaiseEvent UsersRowChanged(Me, New clsDtUsersRowChangeEventArgs(CType(e.Row, clsDrUsers), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the changing notification, which fires before the change is committed
        ''' to the row.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.UsersRowChangingEvent) Is Nothing) Then
                RaiseEvent UsersRowChanging(Me, New clsDtUsersRowChangeEventArgs(CType(e.Row, clsDrUsers), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires after a row has been marked deleted; the row stays in Rows until AcceptChanges.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.UsersRowDeletedEvent) Is Nothing) Then
                RaiseEvent UsersRowDeleted(Me, New clsDtUsersRowChangeEventArgs(CType(e.Row, clsDrUsers), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before a row is marked deleted, after the base handler has run.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.UsersRowDeletingEvent) Is Nothing) Then
                RaiseEvent UsersRowDeleting(Me, New clsDtUsersRowChangeEventArgs(CType(e.Row, clsDrUsers), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove detaches the row outright instead of marking it deleted, so a later data
        ''' adapter update does not see it as a deletion.
        ''' </summary>
        Public Sub RemoveUsersRow(ByVal row As clsDrUsers)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Friend Class clsDrUsers
        Inherits DataRow

        ''' <summary>
        ''' The owning typed table is cached once, so every property reaches the cached column
        ''' fields without casting Me.Table again.
        ''' </summary>
        Private m_dtUsers As clsDtUsers

        ''' <summary>
        ''' Rows are only built through clsDtUsers.NewRowFromBuilder, so Me.Table is always a
        ''' clsDtUsers and the cast holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtUsers = CType(Me.Table, clsDtUsers)
        End Sub

        ''' <summary>
        ''' UserID is the only column with AllowDBNull set to False, so this getter has no Try block
        ''' or StrongTypingException wrapper, unlike the other properties.
        ''' </summary>
        Public Property UserID() As Guid
            Get
                Dim dsValue As Object = Me(Me.m_dtUsers.UserIDColumn)
                If (dsValue Is Nothing) Then
                    Return Nothing
                Else
                    Return CType(dsValue, System.Guid)
                End If
            End Get
            Set(ByVal value As Guid)
                ' Assigning a Guid stores the value directly; a column change fires the table's
                ' RowChanging and RowChanged events.
                Me(Me.m_dtUsers.UserIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Reading a DBNull value makes the cast to String throw InvalidCastException, which is
        ''' rethrown as StrongTypingException. Callers check IsUserNameNull before reading, or catch
        ''' StrongTypingException.
        ''' </summary>
        Public Property UserName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtUsers.UserNameColumn), String)
                Catch e As InvalidCastException
                    Throw New Data.StrongTypingException("The value for column 'UserName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtUsers.UserNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' This is the supported way to test for a missing user name without triggering the
        ''' exception in the getter.
        ''' </summary>
        Public Function IsUserNameNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.UserNameColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull.Value explicitly, which is the value IsUserNameNull tests for.
        ''' </summary>
        Public Sub SetUserNameNull()
            Me(Me.m_dtUsers.UserNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same null handling as UserName: a DBNull value throws StrongTypingException, so
        ''' IsFirstNameNull is checked first.
        ''' </summary>
        Public Property FirstName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtUsers.FirstNameColumn), String)
                Catch e As InvalidCastException
                    Throw New Data.StrongTypingException("The value for column 'FirstName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtUsers.FirstNameColumn) = value
            End Set
        End Property

        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.FirstNameColumn)
        End Function

        ''' <summary>
        ''' Clears the first name by storing DBNull.Value, which the column's AllowDBNull = True
        ''' setting permits.
        ''' </summary>
        Public Sub SetFirstNameNull()
            Me(Me.m_dtUsers.FirstNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull last name throws StrongTypingException through the getter; use IsLastNameNull
        ''' to test first.
        ''' </summary>
        Public Property LastName() As String
            Get
                Try
                    Return CType(Me(Me.m_dtUsers.LastNameColumn), String)
                Catch e As InvalidCastException
                    Throw New Data.StrongTypingException("The value for column 'LastName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtUsers.LastNameColumn) = value
            End Set
        End Property

        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.LastNameColumn)
        End Function

        Public Sub SetLastNameNull()
            Me(Me.m_dtUsers.LastNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull Password value throws StrongTypingException through the getter; IsPasswordNull
        ''' lets callers test first.
        ''' </summary>
        Public Property Password() As String
            Get
                Try
                    Return CType(Me(Me.m_dtUsers.PasswordColumn), String)
                Catch e As InvalidCastException
                    Throw New Data.StrongTypingException("The value for column 'Password' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtUsers.PasswordColumn) = value
            End Set
        End Property

        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.PasswordColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull.Value in Password, which IsPasswordNull then reports as True.
        ''' </summary>
        Public Sub SetPasswordNull()
            Me(Me.m_dtUsers.PasswordColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' LocationID is nullable in the schema, and a DBNull value fails the Guid conversion,
        ''' which is rethrown as StrongTypingException. Check IsLocationIDNull before reading.
        ''' </summary>
        Public Property LocationID() As Guid
            Get
                Try
                    Dim dsValue As Object = Me(Me.m_dtUsers.LocationIDColumn)
                    If (dsValue Is Nothing) Then
                        Return Nothing
                    Else
                        Return CType(dsValue, System.Guid)
                    End If
                Catch e As InvalidCastException
                    Throw New Data.StrongTypingException("The value for column 'LocationID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Guid)
                ' A Guid value can never be DBNull, so SetLocationIDNull is the only way to clear
                ' this column.
                Me(Me.m_dtUsers.LocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True after SetLocationIDNull, or when a new row has had no LocationID assigned.
        ''' </summary>
        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.m_dtUsers.LocationIDColumn)
        End Function

        Public Sub SetLocationIDNull()
            Me(Me.m_dtUsers.LocationIDColumn) = System.Convert.DBNull
        End Sub

    End Class

End Class
