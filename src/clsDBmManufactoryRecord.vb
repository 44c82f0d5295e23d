Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ControlChars

Partial Friend NotInheritable Class clsDBmManufactoryRecord

#Region " Methods "
#Region " Insert "
    ''' <summary>
    ''' inserts a record to table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    ''' <returns>value of column ManufactureRecordID</returns>
    Public Shared Function Insert(
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String) As Guid

        Try
            Const strSQL As String = "INSERT INTO [mManufactoryRecord] ([ManufactureRecordID], [ConnoteNo], [MDRReference]) " & _
                                     "VALUES (@ManufactureRecordID, @ConnoteNo, @MDRReference)"
            ' The id is made here rather than by the database, so it is known before the insert.
            ' It is returned only after ExecuteNonQuery has succeeded, and a failed insert returns
            ' no id.
            Dim guidManufactureRecordID As Guid = Guid.NewGuid()

            ' Each call opens its own connection with no transaction, so the row is committed as
            ' soon as the statement runs. It cannot be rolled back together with other work.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
                    ' statement fails. A missing value is therefore sent as DBNull, which stores
                    ' NULL. An empty string is stored as an empty string, not as NULL.
                    If strConnoteNo Is Nothing Then
                        scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                    End If

                    If strMDRReference Is Nothing Then
                        scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                ' End Using also closes the connection, so it is released even when a statement
                ' above throws.
                scConnection.Close()
            End Using

            Return guidManufactureRecordID

        Catch exp As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so it is not wrapped. The runtime raises
            ' it again at the end of any Catch anyway.
            Throw

        Catch exp As Exception
            ' Every other failure, including SQL errors and a closed connection, reaches the
            ' caller as an ApplicationException. The original exception is kept as InnerException
            ' and its message is appended.
            Throw New ApplicationException("clsDBmManufactoryRecord.Insert: Error inserting " & _
                                           "record to table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Function

    ''' <summary>
    ''' inserts a record to table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="guidManufactureRecordID">value for column ManufactureRecordID</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    Public Shared Sub Insert(
            ByVal guidManufactureRecordID As Guid,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String)

        Try
            Const strSQL As String = "INSERT INTO [mManufactoryRecord] ([ManufactureRecordID], [ConnoteNo], [MDRReference]) " & _
                                     "VALUES (@ManufactureRecordID, @ConnoteNo, @MDRReference)"

            ' Same as the first overload, except the caller supplies the id and it is stored as
            ' given.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                    If strConnoteNo Is Nothing Then
                        scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                    End If

                    If strMDRReference Is Nothing Then
                        scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Insert: Error inserting " & _
                                           "record to table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' inserts a record to table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    ''' <returns>value of column ManufactureRecordID</returns>
    Public Shared Function Insert(
            ByVal scConnection As SqlConnection,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String) As Guid

        Try
            Const strSQL As String = "INSERT INTO [mManufactoryRecord] ([ManufactureRecordID], [ConnoteNo], [MDRReference]) " & _
                                     "VALUES (@ManufactureRecordID, @ConnoteNo, @MDRReference)"
            Dim guidManufactureRecordID As Guid = Guid.NewGuid()

            ' The caller's connection must already be open. It is left open and is neither closed
            ' nor disposed here. If the connection has a transaction in progress, use the overload
            ' that takes the transaction instead.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                If strConnoteNo Is Nothing Then
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                If strMDRReference Is Nothing Then
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                End If

                scCommand.ExecuteNonQuery()
            End Using

            Return guidManufactureRecordID

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Insert: Error inserting " & _
                                           "record to table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Function

    ''' <summary>
    ''' inserts a record to table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="guidManufactureRecordID">value for column ManufactureRecordID</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    Public Shared Sub Insert(
            ByVal scConnection As SqlConnection,
            ByVal guidManufactureRecordID As Guid,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String)

        Try
            Const strSQL As String = "INSERT INTO [mManufactoryRecord] ([ManufactureRecordID], [ConnoteNo], [MDRReference]) " & _
                                     "VALUES (@ManufactureRecordID, @ConnoteNo, @MDRReference)"

            ' The caller's connection must be open. It stays open afterwards, and the caller's id
            ' is stored as given.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                If strConnoteNo Is Nothing Then
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                If strMDRReference Is Nothing Then
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Insert: Error inserting " & _
                                           "record to table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' inserts a record to table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="stTransaction">specifies the <see cref="SqlTransaction"/> object that is used for accessing the database</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    ''' <returns>value of column ManufactureRecordID</returns>
    Public Shared Function Insert(
            ByVal scConnection As SqlConnection,
            ByVal stTransaction As SqlTransaction,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String) As Guid

        Try
            Const strSQL As String = "INSERT INTO [mManufactoryRecord] ([ManufactureRecordID], [ConnoteNo], [MDRReference]) " & _
                                     "VALUES (@ManufactureRecordID, @ConnoteNo, @MDRReference)"
            Dim guidManufactureRecordID As Guid = Guid.NewGuid()

            ' SqlClient refuses to run a command on a connection with a pending local transaction
            ' unless the command's Transaction is set to it. That is why these overloads take the
            ' transaction. Nothing here commits or rolls back; the caller does that.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                If strConnoteNo Is Nothing Then
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                If strMDRReference Is Nothing Then
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                End If

                scCommand.ExecuteNonQuery()
            End Using

            Return guidManufactureRecordID

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Insert: Error inserting " & _
                                           "record to table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Function

    ''' <summary>
    ''' inserts a record to table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="stTransaction">specifies the <see cref="SqlTransaction"/> object that is used for accessing the database</param>
    ''' <param name="guidManufactureRecordID">value for column ManufactureRecordID</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    Public Shared Sub Insert(
            ByVal scConnection As SqlConnection,
            ByVal stTransaction As SqlTransaction,
            ByVal guidManufactureRecordID As Guid,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String)

        Try
            Const strSQL As String = "INSERT INTO [mManufactoryRecord] ([ManufactureRecordID], [ConnoteNo], [MDRReference]) " & _
                                     "VALUES (@ManufactureRecordID, @ConnoteNo, @MDRReference)"

            ' Runs inside the caller's transaction with the caller's id. The row exists for others
            ' only after the caller commits.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                If strConnoteNo Is Nothing Then
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                If strMDRReference Is Nothing Then
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Insert: Error inserting " & _
                                           "record to table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub
#End Region ' Insert
#Region " Update "
    ''' <summary>
    ''' updates a record in table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="guidManufactureRecordID">specifies the row that is to be updated</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    Public Shared Sub Update(
            ByVal guidManufactureRecordID As Guid,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String)

        Try
            ' Both columns are always overwritten. Passing Nothing clears a column to NULL rather
            ' than keeping its current value. To change a single column, use a ParamArray
            ' overload.
            Const strSQL As String = "UPDATE [mManufactoryRecord] " & _
                                     "SET [ConnoteNo] = @ConnoteNo, [MDRReference] = @MDRReference " & _
                                     "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                    If strConnoteNo Is Nothing Then
                        scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                    End If

                    If strMDRReference Is Nothing Then
                        scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                    End If

                    ' An id that matches no row updates nothing, and the call still returns
                    ' normally.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Update: Error updating " & _
                                           "record in table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' updates a record in table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="guidManufactureRecordID">specifies the row that is to be updated</param>
    Public Shared Sub Update(
            ByVal guidManufactureRecordID As Guid,
            ByVal ParamArray aspParams As SqlParameter())

        Try
            ' 1. prepare an array of string containing items in the format of "[column_name] = @parameter_name"
            Dim aSQL As New List(Of String)
            ' Each parameter becomes one SET item, and its column name is the parameter name
            ' without the "@". For example, @ConnoteNo and @MDRReference give "UPDATE
            ' [mManufactoryRecord] SET [ConnoteNo] = @ConnoteNo, [MDRReference] = @MDRReference
            ' WHERE [ManufactureRecordID] = @ManufactureRecordID". Only the columns passed are
            ' changed.
            For Each asp As SqlParameter In aspParams
                ' A name without the leading "@" cannot match a placeholder, so it is refused
                ' before any SQL is built. The outer Catch then wraps this ApplicationException in
                ' a second one.
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                ' The part after "@" must be a column of mManufactoryRecord exactly as spelled.
                ' Otherwise SQL Server rejects the statement when it runs.
                aSQL.Add("[" & asp.ParameterName.TrimStart("@"c) & "] = " & asp.ParameterName)
            Next

            ' 2. use String.Join to catenate the array of string obtained above to a comma-separated string of SET clauses
            Const strSQL0 As String = "UPDATE [mManufactoryRecord] SET "
            Const strSQL1 As String = " WHERE [ManufactureRecordID] = @ManufactureRecordID"
            ' With no parameters the SET list is empty, so SQL Server rejects the statement and
            ' the error arrives wrapped like any other failure.
            Dim strSQL = strSQL0 & String.Join(", ", aSQL.ToArray()) & strSQL1
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID
                    ' Pass fresh SqlParameter instances, because AddRange rejects one that already
                    ' belongs to another command's collection. None may be named
                    ' @ManufactureRecordID, since that name is already added above for the WHERE
                    ' clause.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Update: Error updating " & _
                                           "record in table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' updates a record in table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="guidManufactureRecordID">specifies the row that is to be updated</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    Public Shared Sub Update(
            ByVal scConnection As SqlConnection,
            ByVal guidManufactureRecordID As Guid,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String)

        Try
            Const strSQL As String = "UPDATE [mManufactoryRecord] " & _
                                     "SET [ConnoteNo] = @ConnoteNo, [MDRReference] = @MDRReference " & _
                                     "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' The caller's connection must be open and is left open. Both columns are overwritten,
            ' and Nothing becomes NULL.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                If strConnoteNo Is Nothing Then
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                If strMDRReference Is Nothing Then
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Update: Error updating " & _
                                           "record in table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' updates a record in table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="guidManufactureRecordID">specifies the row that is to be updated</param>
    Public Shared Sub Update(
            ByVal scConnection As SqlConnection,
            ByVal guidManufactureRecordID As Guid,
            ByVal ParamArray aspParams As SqlParameter())

        Try
            ' 1. prepare an array of string containing items in the format of "[column_name] = @parameter_name"
            Dim aSQL As New List(Of String)
            ' Column names come from parameter names the same way as in the overload without a
            ' connection: "@ConnoteNo" becomes "[ConnoteNo] = @ConnoteNo".
            For Each asp As SqlParameter In aspParams
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                aSQL.Add("[" & asp.ParameterName.TrimStart("@"c) & "] = " & asp.ParameterName)
            Next

            ' 2. use String.Join to catenate the array of string obtained above to a comma-separated string of SET clauses
            Const strSQL0 As String = "UPDATE [mManufactoryRecord] SET "
            Const strSQL1 As String = " WHERE [ManufactureRecordID] = @ManufactureRecordID"
            ' An empty aspParams leaves the SET list empty, and the statement fails on the server.
            Dim strSQL = strSQL0 & String.Join(", ", aSQL.ToArray()) & strSQL1
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID
                ' Parameters must be fresh instances and must not include @ManufactureRecordID,
                ' which is added just above.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Update: Error updating " & _
                                           "record in table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' updates a record in table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="stTransaction">specifies the <see cref="SqlTransaction"/> object that is used for accessing the database</param>
    ''' <param name="guidManufactureRecordID">specifies the row that is to be updated</param>
    ''' <param name="strConnoteNo">value for column ConnoteNo; nullable</param>
    ''' <param name="strMDRReference">value for column MDRReference; nullable</param>
    Public Shared Sub Update(
            ByVal scConnection As SqlConnection,
            ByVal stTransaction As SqlTransaction,
            ByVal guidManufactureRecordID As Guid,
            ByVal strConnoteNo As String,
            ByVal strMDRReference As String)

        Try
            Const strSQL As String = "UPDATE [mManufactoryRecord] " & _
                                     "SET [ConnoteNo] = @ConnoteNo, [MDRReference] = @MDRReference " & _
                                     "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Runs inside the caller's transaction. Both columns are overwritten, and Nothing
            ' becomes NULL.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID

                If strConnoteNo Is Nothing Then
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                If strMDRReference Is Nothing Then
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MDRReference", SqlDbType.NVarChar).Value = strMDRReference
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Update: Error updating " & _
                                           "record in table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub

    ''' <summary>
    ''' updates a record in table "mManufactoryRecord"
    ''' </summary>
    ''' <param name="scConnection">specifies the <see cref="SqlConnection"/> object that is used for accessing the database</param>
    ''' <param name="stTransaction">specifies the <see cref="SqlTransaction"/> object that is used for accessing the database</param>
    ''' <param name="guidManufactureRecordID">specifies the row that is to be updated</param>
    Public Shared Sub Update(
            ByVal scConnection As SqlConnection,
            ByVal stTransaction As SqlTransaction,
            ByVal guidManufactureRecordID As Guid,
            ByVal ParamArray aspParams As SqlParameter())

        Try
            ' 1. prepare an array of string containing items in the format of "[column_name] = @parameter_name"
            Dim aSQL As New List(Of String)
            ' Column names come from parameter names as in the other ParamArray overloads, and the
            ' same rules apply: a leading "@", fresh instances, and no @ManufactureRecordID.
            For Each asp As SqlParameter In aspParams
                If Not asp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                aSQL.Add("[" & asp.ParameterName.TrimStart("@"c) & "] = " & asp.ParameterName)
            Next

            ' 2. use String.Join to catenate the array of string obtained above to a comma-separated string of SET clauses
            Const strSQL0 As String = "UPDATE [mManufactoryRecord] SET "
            Const strSQL1 As String = " WHERE [ManufactureRecordID] = @ManufactureRecordID"
            Dim strSQL = strSQL0 & String.Join(", ", aSQL.ToArray()) & strSQL1
            ' The command is enlisted in the caller's transaction, so the change is only kept if
            ' the caller commits.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ManufactureRecordID", SqlDbType.UniqueIdentifier).Value = guidManufactureRecordID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.Update: Error updating " & _
                                           "record in table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Sub
#End Region ' Update
#Region " GetDataRow "

    ''' <summary>
    ''' retrieves a record from table "mManufactoryRecord"
    ''' </summary>
    ''' <returns>a <see cref="clsDrmManufactoryRecord"/> containing the retrieved data</returns>
    Public Shared Overloads Function GetDataRow() As clsDrmManufactoryRecord

        ' Stays Nothing when the table has no rows, so callers must check for Nothing.
        GetDataRow = Nothing

        Try
            ' There is no WHERE and no ORDER BY, so every row is loaded and SQL Server decides
            ' which one comes first.
            Const strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                                     "FROM [mManufactoryRecord]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtmManufactoryRecord As New clsDtmManufactoryRecord
                            sdaAdapter.Fill(dtmManufactoryRecord)

                            If dtmManufactoryRecord.Rows.Count > 0 Then
                                ' DirectCast requires the rows of clsDtmManufactoryRecord to be
                                ' clsDrmManufactoryRecord. Otherwise the InvalidCastException is
                                ' reported wrapped.
                                GetDataRow = DirectCast(dtmManufactoryRecord.Rows(0), clsDrmManufactoryRecord)
                            End If
                        End Using
                    End Using
                End Using

                ' End Using also closes the connection, so a failed Fill does not leave it open.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving " & _
                                           "data from table ""mManufactoryRecord"": " & exp.Message, exp)

        End Try

    End Function

#End Region ' GetDataRow
#End Region
End Class
