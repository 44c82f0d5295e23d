Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsDBUsers
	
	#Region "Insert Methods"

	''' <summary>
	''' Inserts a new row in the Users table using a new connection.
	''' </summary>
	''' <returns>Guid</returns>
	Overloads public Shared Function Insert(ByVal strUserName As System.String, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal strPassword As System.String, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPositionDescription As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid
		' UserID is made in code rather than by the database, so it is known before the insert
		' and can be returned without reading it back. Parameters are matched by name, so the
		' order they are added in need not follow this column list, but every @name here needs
		' exactly one matching parameter.
		Const sqlInsert As System.String = "INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate]) VALUES (@UserID, @UserName, @FirstName, @LastName, @Password, @LocationID, @PositionDescription, @IsActive, @CreatedDate, @ModifiedDate)"
		'declare variables
		Dim guidUserID As Guid = Guid.NewGuid
		
		Try
			'establish sql connection
			Using scConnection As New SqlConnection(g_strConnectionString)
				' The connection is opened for this one insert only. The Using block closes
				' and disposes it even when an exception skips the Close below.
				scConnection.Open()

				'create sql command for insert
				Using cmdCommand As New SqlCommand(sqlInsert, scConnection)
					'add parameters
					cmdCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
				' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
				' command fails, so Nothing is mapped to DBNull to store NULL. An empty string
				' is not Nothing and is stored as an empty string, not NULL.
				If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strUserName Is Nothing Then
					' No size is set, so SqlClient takes it from the string's length. Whether
					' a long value fits is decided by the column, and an overlong value fails
					' at ExecuteNonQuery.
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If '# If strUserName Is Nothing Then
				If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If '# If strFirstName Is Nothing Then
				If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If '# If strLastName Is Nothing Then
				' The password is written exactly as passed in, so the row holds whatever form
				' the caller supplies.
				If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If '# If strPassword Is Nothing Then
				' A Nullable without a value becomes NULL. With a value, the boxed Nullable
				' carries the plain Guid.
				If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else '# If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If '# If Not guidLocationID.HasValue Then
				If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
				End If '# If strPositionDescription Is Nothing Then
				' True is stored as 1 and False as 0; no value stores NULL rather than either.
				If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else '# If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If '# If Not blnIsActive.HasValue Then
				' SQL Server datetime only holds 1753-01-01 to 9999-12-31, so a value outside
				' that range, such as DateTime.MinValue, fails at execution. Stored times are
				' also rounded to about 1/300 second, so 12:00:00.001 reads back as
				' 12:00:00.000.
				If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If '# If Not dtCreatedDate.HasValue Then
				If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If '# If Not dtModifiedDate.HasValue Then
					' The affected-row count is not read; success means only that no exception
					' was raised.
					cmdcommand.ExecuteNonQuery()
				End Using '# Using cmdCommand As New SqlCommand(sqlInsert, scConnection)

				scConnection.Close()
			End Using '# Using scConnection As New SqlConnection(g_strConnectionString)
		Catch ex As System.Threading.ThreadAbortException
			' Rethrown as is, so an aborting thread is not turned into the
			' ApplicationException below and callers still see the abort itself.
			Throw
		Catch ex As System.Exception
			' Every other failure, from Open through ExecuteNonQuery, reaches callers as
			' ApplicationException. The original exception is kept as InnerException, so code
			' that needs SqlException details must read it there.
			Throw new System.ApplicationException("clsDBUsers.Insert: Error inserting record to table ""Users"": " + ex.Message, ex)
		End Try

		' Reached only when the insert did not throw, so the returned id always belongs to a
		' row this call wrote.
		Return guidUserID
	End Function '# Function Insert

	''' <summary>
	''' Inserts a new row in the Users table with the given UserID using a new connection.
	''' </summary>
	''' <returns>void</returns>
	Overloads public Shared Sub Insert(ByVal guidUserID As System.Guid, ByVal strUserName As System.String, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal strPassword As System.String, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPositionDescription As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
		' Same as the overload above, but the caller supplies UserID. Nothing here checks it,
		' so Guid.Empty or an id already in use goes to the database as given, and any
		' rejection comes back as ApplicationException.
		Const sqlInsert As System.String = "INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate]) VALUES (@UserID, @UserName, @FirstName, @LastName, @Password, @LocationID, @PositionDescription, @IsActive, @CreatedDate, @ModifiedDate)"

		' Failures are wrapped the same way as in the overload above, so callers cannot tell
		' these overloads apart by exception type.
		Try
			'establish sql connection
			Using scConnection As New SqlConnection(g_strConnectionString)
				' Opened for this one insert; End Using closes it on both the success and the
				' failure path.
				scConnection.Open()

				'create sql command for insert
				Using cmdCommand As New SqlCommand(sqlInsert, scConnection)
					'add parameters
					cmdCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
				If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If '# If strUserName Is Nothing Then
				If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If '# If strFirstName Is Nothing Then
				If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If '# If strLastName Is Nothing Then
				If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If '# If strPassword Is Nothing Then
				If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else '# If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If '# If Not guidLocationID.HasValue Then
				If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
				End If '# If strPositionDescription Is Nothing Then
				If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else '# If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If '# If Not blnIsActive.HasValue Then
				If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If '# If Not dtCreatedDate.HasValue Then
				If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If '# If Not dtModifiedDate.HasValue Then

					cmdcommand.ExecuteNonQuery()
				End Using '# Using cmdCommand As New SqlCommand(sqlInsert, scConnection)

				scConnection.Close()
			End Using '# Using scConnection As New SqlConnection(g_strConnectionString)
		Catch ex As System.Threading.ThreadAbortException
			' The abort passes through unwrapped, as in the other overloads.
			Throw
		Catch ex As System.Exception
			' The original error is kept as InnerException.
			Throw New System.ApplicationException("clsDBUsers.Insert: Error inserting record to table ""Users"": " & ex.Message, ex)
		End Try

	End Sub '# Sub Insert

	''' <summary>
	''' Inserts a new row in the Users table on the given SqlConnection.
	''' </summary>
	''' <returns>Guid</returns>
	Overloads public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strUserName As System.String, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal strPassword As System.String, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPositionDescription As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid
		' Same insert as the other overloads, but on the caller's connection with a newly made
		' id.
		Const sqlInsert As System.String = "INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate]) VALUES (@UserID, @UserName, @FirstName, @LastName, @Password, @LocationID, @PositionDescription, @IsActive, @CreatedDate, @ModifiedDate)"
		'declare variables
		Dim guidUserID As Guid = Guid.NewGuid

		' The caller owns scConnection. It must already be open, and this method never opens,
		' closes or disposes it; the Using block disposes only the command. If the connection
		' has a pending local transaction, SqlClient rejects a command that is not given it,
		' so the transaction overload must be used in that case.
		Try
			'create sql command for insert
			Using cmdCommand As New SqlCommand(sqlInsert, scConnection)
				'add parameters
				cmdCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
				If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If '# If strUserName Is Nothing Then
				If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If '# If strFirstName Is Nothing Then
				If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If '# If strLastName Is Nothing Then
				If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If '# If strPassword Is Nothing Then
				If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else '# If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If '# If Not guidLocationID.HasValue Then
				If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
				End If '# If strPositionDescription Is Nothing Then
				If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else '# If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If '# If Not blnIsActive.HasValue Then
				If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If '# If Not dtCreatedDate.HasValue Then
				If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If '# If Not dtModifiedDate.HasValue Then
				cmdcommand.ExecuteNonQuery()
			End Using '# Using cmdCommand As New SqlCommand(sqlInsert, scConnection)
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' The caller's connection is left as it was, still open.
			Throw new System.ApplicationException("clsDBUsers.Insert: Error inserting record to table ""Users"": " + ex.Message, ex)
		End Try

		' The row was written on the caller's connection; the id is returned only after
		' ExecuteNonQuery succeeded.
		Return guidUserID
	End Function '# Function Insert

	''' <summary>
	''' Inserts a new row in the Users table with the given UserID on the given SqlConnection.
	''' </summary>
	''' <returns>void</returns>
	Overloads public Shared Sub Insert(ByVal scConnection as SqlConnection, ByVal guidUserID As System.Guid, ByVal strUserName As System.String, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal strPassword As System.String, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPositionDescription As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
		Const sqlInsert As System.String = "INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate]) VALUES (@UserID, @UserName, @FirstName, @LastName, @Password, @LocationID, @PositionDescription, @IsActive, @CreatedDate, @ModifiedDate)"

		' As in the overload above, scConnection must already be open and stays open
		' afterwards. A connection with a pending local transaction needs the transaction
		' overload instead.
		Try
			'create sql command for insert
			Using cmdCommand As New SqlCommand(sqlInsert, scConnection)
					'add parameters
					cmdCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
				If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If '# If strUserName Is Nothing Then
				If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If '# If strFirstName Is Nothing Then
				If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If '# If strLastName Is Nothing Then
				If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If '# If strPassword Is Nothing Then
				If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else '# If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If '# If Not guidLocationID.HasValue Then
				If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
				End If '# If strPositionDescription Is Nothing Then
				If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else '# If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If '# If Not blnIsActive.HasValue Then
				If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If '# If Not dtCreatedDate.HasValue Then
				If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If '# If Not dtModifiedDate.HasValue Then

				cmdcommand.ExecuteNonQuery()
			End Using '# Using cmdCommand As New SqlCommand(sqlInsert, scConnection)
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' The caller's connection stays open after this failure.
			Throw New System.ApplicationException("clsDBUsers.Insert: Error inserting record to table ""Users"": " & ex.Message, ex)
		End Try

	End Sub '# Sub Insert

	''' <summary>
	''' Inserts a new row in the Users table on the given SqlConnection within the given SqlTransaction.
	''' </summary>
	''' <returns>Guid</returns>
	Overloads public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strUserName As System.String, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal strPassword As System.String, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPositionDescription As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime)) As System.Guid
		' Same insert as the other overloads, with a newly made id, run inside the caller's
		' transaction.
		Const sqlInsert As System.String = "INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate]) VALUES (@UserID, @UserName, @FirstName, @LastName, @Password, @LocationID, @PositionDescription, @IsActive, @CreatedDate, @ModifiedDate)"
		'declare variables
		Dim guidUserID As Guid = Guid.NewGuid

		' stTransaction must have been begun on scConnection, or SqlClient refuses the
		' command. Commit and rollback stay with the caller, so after a failure here the
		' transaction is still open and the caller decides whether to roll it back.
		Try
			'create sql command for insert
			Using cmdCommand As New SqlCommand(sqlInsert, scConnection, stTransaction)
				'add parameters
				cmdCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
				If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If '# If strUserName Is Nothing Then
				If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If '# If strFirstName Is Nothing Then
				If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If '# If strLastName Is Nothing Then
				If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If '# If strPassword Is Nothing Then
				If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else '# If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If '# If Not guidLocationID.HasValue Then
				If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
				End If '# If strPositionDescription Is Nothing Then
				If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else '# If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If '# If Not blnIsActive.HasValue Then
				If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If '# If Not dtCreatedDate.HasValue Then
				If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If '# If Not dtModifiedDate.HasValue Then
				cmdcommand.ExecuteNonQuery()
			End Using '# Using cmdCommand As New SqlCommand(sqlInsert, scConnection, stTransaction)
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' The transaction is not rolled back here; that stays the caller's choice.
			Throw new System.ApplicationException("clsDBUsers.Insert: Error inserting record to table ""Users"": " + ex.Message, ex)
		End Try

		' The id is returned before any commit, so the row exists for good only if the caller
		' later commits stTransaction.
		Return guidUserID
	End Function '# Function Insert

	''' <summary>
	''' Inserts a new row in the Users table with the given UserID on the given SqlConnection within the given SqlTransaction.
	''' </summary>
	''' <returns>void</returns>
	Overloads public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidUserID As System.Guid, ByVal strUserName As System.String, ByVal strFirstName As System.String, ByVal strLastName As System.String, ByVal strPassword As System.String, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPositionDescription As System.String, ByVal blnIsActive As System.Nullable(Of System.Boolean), ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime))
		' The caller supplies UserID, and the row joins stTransaction. An id already in use
		' fails only at ExecuteNonQuery, inside that transaction.
		Const sqlInsert As System.String = "INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate]) VALUES (@UserID, @UserName, @FirstName, @LastName, @Password, @LocationID, @PositionDescription, @IsActive, @CreatedDate, @ModifiedDate)"

		' stTransaction must belong to scConnection. Committing or rolling back is left to the
		' caller, even when this insert fails.
		Try
			'create sql command for insert
			Using cmdCommand As New SqlCommand(sqlInsert, scConnection, stTransaction)
					'add parameters
					cmdCommand.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
				If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strUserName Is Nothing Then
					cmdCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
				End If '# If strUserName Is Nothing Then
				If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strFirstName Is Nothing Then
					cmdCommand.Parameters.Add("@FirstName", SqlDbType.NVarChar).Value = strFirstName
				End If '# If strFirstName Is Nothing Then
				If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strLastName Is Nothing Then
					cmdCommand.Parameters.Add("@LastName", SqlDbType.NVarChar).Value = strLastName
				End If '# If strLastName Is Nothing Then
				If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPassword Is Nothing Then
					cmdCommand.Parameters.Add("@Password", SqlDbType.NVarChar).Value = strPassword
				End If '# If strPassword Is Nothing Then
				If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
				Else '# If Not guidLocationID.HasValue Then
					cmdCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
				End If '# If Not guidLocationID.HasValue Then
				If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else '# If strPositionDescription Is Nothing Then
					cmdCommand.Parameters.Add("@PositionDescription", SqlDbType.NVarChar).Value = strPositionDescription
				End If '# If strPositionDescription Is Nothing Then
				If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = DBNull.Value
				Else '# If Not blnIsActive.HasValue Then
					cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				End If '# If Not blnIsActive.HasValue Then
				If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtCreatedDate.HasValue Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If '# If Not dtCreatedDate.HasValue Then
				If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else '# If Not dtModifiedDate.HasValue Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If '# If Not dtModifiedDate.HasValue Then

				cmdcommand.ExecuteNonQuery()
			End Using '# Using cmdCommand As New SqlCommand(sqlInsert, scConnection, stTransaction)
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			' As above, stTransaction is left for the caller to roll back or commit.
			Throw New System.ApplicationException("clsDBUsers.Insert: Error inserting record to table ""Users"": " & ex.Message, ex)
		End Try

	End Sub '# Sub Insert
	
	#End Region
		
End Class '# Partial Friend NotInheritable Class clsDBUsers
