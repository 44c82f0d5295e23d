Option Explicit On
Option Compare Binary
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBRakeCorrection

#Region "Insert records in table"

    ''' <summary>
    ''' Insert record to table [RakeCorrection].
    ''' </summary>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    ''' <returns>ID of the inserted record.</returns>
    Public Shared Function Insert(ByVal strPileNumber As String, ByVal strRakeCorrection As String) As Guid

        ' This overload opens and disposes its own connection on every call. No transaction is
        ' used, so each insert commits on its own and cannot join a caller's transaction.
        Try

            ' Insert the record and return its new identity.
            Const cstrInsertSql As String = "INSERT INTO [RakeCorrection] ([RakeCorrectionID], [PileNumber], [RakeCorrection]) VALUES (@RakeCorrectionID, @PileNumber, @RakeCorrection)"
            ' The ID is created on the client so it is known without reading it back from the
            ' server. It is returned only after ExecuteNonQuery succeeds.
            Dim guidRakeCorrectionID As Guid = Guid.NewGuid
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cstrInsertSql, scConnection)
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                    If strPileNumber Is Nothing Then
                        ' Nothing is mapped to DBNull.Value because ADO.NET treats a parameter
                        ' whose Value is Nothing as not supplied, and the command then fails.
                        ' DBNull.Value sends SQL NULL.
                        scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                    Else
                        ' NVarChar is given no size, so the size comes from the string itself. Any
                        ' column length limit is enforced by the server, not here.
                        scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                    End If
                    If strRakeCorrection Is Nothing Then
                        scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                    End If
                    scCommand.ExecuteNonQuery()
                End Using
                ' The Dispose at End Using also closes the connection, so an exception thrown
                ' before this line still releases it.
                scConnection.Close()
            End Using

            ' Return the new record's ID.
            Return guidRakeCorrectionID

        Catch threadEx As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so it is not wrapped into
            ' ApplicationException. This clause must stay above the general Exception clause,
            ' which would otherwise catch it first.
            Throw

        Catch ex As Exception
            ' Every other failure is wrapped with the method name prepended, and the original
            ' exception is kept as InnerException for diagnosis.
            Throw New ApplicationException("clsDBRakeCorrection.Insert: Error inserting record to table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert record to table [RakeCorrection].
    ''' </summary>
    ''' <param name="guidRakeCorrectionID">Value to assign to column [RakeCorrectionID].</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    Public Shared Sub Insert(ByVal guidRakeCorrectionID As Guid, ByVal strPileNumber As String, ByVal strRakeCorrection As String)

        ' Same as the ID-generating overload, except the caller supplies the ID. Nothing is
        ' returned, so the caller already knows which row was written.
        Try

            ' Insert the record.
            Const cstrInsertSql As String = "INSERT INTO [RakeCorrection] ([RakeCorrectionID], [PileNumber], [RakeCorrection]) VALUES (@RakeCorrectionID, @PileNumber, @RakeCorrection)"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cstrInsertSql, scConnection)
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                    End If
                    If strRakeCorrection Is Nothing Then
                        scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                    End If
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Insert: Error inserting record to table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record to table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    ''' <returns>ID of the inserted record.</returns>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strPileNumber As String, ByVal strRakeCorrection As String) As Guid

        ' scConnection must already be open. It is not opened, closed or disposed here, because
        ' the caller owns it. No transaction is set, so if the connection has a pending local
        ' transaction, ADO.NET throws InvalidOperationException; use the transaction overload in
        ' that case.
        Try

            ' Insert the record and return its new identity.
            Const cstrInsertSql As String = "INSERT INTO [RakeCorrection] ([RakeCorrectionID], [PileNumber], [RakeCorrection]) VALUES (@RakeCorrectionID, @PileNumber, @RakeCorrection)"
            ' The ID is generated before the command runs, so it is returned without a server
            ' round trip.
            Dim guidRakeCorrectionID As Guid = Guid.NewGuid
            Using scCommand As New SqlCommand(cstrInsertSql, scConnection)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                End If
                If strRakeCorrection Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                End If
                scCommand.ExecuteNonQuery()
            End Using

            ' Return the new record's ID.
            Return guidRakeCorrectionID

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Insert: Error inserting record to table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert record to table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="guidRakeCorrectionID">Value to assign to column [RakeCorrectionID].</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As Guid, ByVal strPileNumber As String, ByVal strRakeCorrection As String)

        ' scConnection must already be open and stays open afterwards, because the caller owns it.
        ' This overload fails if the connection has a pending local transaction.
        Try

            ' Insert the record.
            Const cstrInsertSql As String = "INSERT INTO [RakeCorrection] ([RakeCorrectionID], [PileNumber], [RakeCorrection]) VALUES (@RakeCorrectionID, @PileNumber, @RakeCorrection)"
            Using scCommand As New SqlCommand(cstrInsertSql, scConnection)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                End If
                If strRakeCorrection Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                End If
                scCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Insert: Error inserting record to table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert record to table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="stTransaction">An SqlTransaction that should be used when communicating with the database.</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    ''' <returns>ID of the inserted record.</returns>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strPileNumber As String, ByVal strRakeCorrection As String) As Guid

        ' stTransaction must belong to scConnection. The row becomes durable only when the caller
        ' commits. After a rollback the returned ID names no row.
        Try

            ' Insert the record and return its new identity.
            Const cstrInsertSql As String = "INSERT INTO [RakeCorrection] ([RakeCorrectionID], [PileNumber], [RakeCorrection]) VALUES (@RakeCorrectionID, @PileNumber, @RakeCorrection)"
            Dim guidRakeCorrectionID As Guid = Guid.NewGuid
            Using scCommand As New SqlCommand(cstrInsertSql, scConnection, stTransaction)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                End If
                If strRakeCorrection Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                End If
                scCommand.ExecuteNonQuery()
            End Using

            ' Return the new record's ID.
            Return guidRakeCorrectionID

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Insert: Error inserting record to table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Insert record to table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="stTransaction">An SqlTransaction that should be used when communicating with the database.</param>
    ''' <param name="guidRakeCorrectionID">Value to assign to column [RakeCorrectionID].</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As Guid, ByVal strPileNumber As String, ByVal strRakeCorrection As String)

        ' stTransaction must belong to scConnection. Commit and rollback are left to the caller.
        Try

            ' Insert the record.
            Const cstrInsertSql As String = "INSERT INTO [RakeCorrection] ([RakeCorrectionID], [PileNumber], [RakeCorrection]) VALUES (@RakeCorrectionID, @PileNumber, @RakeCorrection)"
            Using scCommand As New SqlCommand(cstrInsertSql, scConnection, stTransaction)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                End If
                If strRakeCorrection Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                End If
                scCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Insert: Error inserting record to table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update records in table."

    ''' <summary>
    ''' Update record in table [RakeCorrection].
    ''' </summary>
    ''' <param name="guidRakeCorrectionID">Value to match to locate the record to assign.</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    Public Shared Sub Update(ByVal guidRakeCorrectionID As Guid, ByVal strPileNumber As String, ByVal strRakeCorrection As String)

        ' Both columns are always overwritten. Passing Nothing writes NULL rather than leaving the
        ' value unchanged. To change a single column, use a ParamArray overload.
        Try

            ' Update the record.
            Const cstrUpdateSql As String = "UPDATE [RakeCorrection] SET [PileNumber] = @PileNumber, [RakeCorrection] = @RakeCorrection WHERE [RakeCorrectionID] = @RakeCorrectionID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cstrUpdateSql, scConnection)
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                    End If
                    If strRakeCorrection Is Nothing Then
                        scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                    End If
                    ' If no row has this ID, zero rows are affected and no error is raised. The
                    ' row count is discarded, so the caller cannot tell a miss from a hit.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Update: Error updating record in table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update record in table [RakeCorrection].
    ''' </summary>
    ''' <param name="guidRakeCorrectionID">Value to match to locate the record to assign.</param>
    ''' <param name="aspParams">Parameters naming the columns to assign, each with a leading '@'.</param>
    Public Shared Sub Update(ByVal guidRakeCorrectionID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Try

            ' Build the SET clause from the supplied parameters.
            Dim arrstrSetClause As New List(Of String)
            ' Each parameter name becomes both the column and its placeholder, so names must be
            ' exact column names of [RakeCorrection]. For example, @PileNumber and @RakeCorrection
            ' give "SET [PileNumber] = @PileNumber, [RakeCorrection] = @RakeCorrection".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the Catch below wraps it again. The caller
                    ' sees "clsDBRakeCorrection.Update: Error updating record ...: Parameter name
                    ' missing leading '@'. ...".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@', so "@@X" maps to column [X] while the
                ' placeholder stays "@@X".
                arrstrSetClause.Add("[" & spParam.ParameterName.TrimStart(CChar("@")) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the SET clause is empty and the server rejects the statement;
            ' this surfaces as ApplicationException. An empty ParamArray arrives as an empty
            ' array, but an explicit Nothing fails in the For Each loop.
            Dim strUpdateSql As String = "UPDATE [RakeCorrection] SET " & String.Join(", ", arrstrSetClause.ToArray) & " WHERE [RakeCorrectionID] = @RakeCorrectionID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strUpdateSql, scConnection)
                    ' The ID parameter is added here, so callers pass only the columns to change
                    ' and must not include @RakeCorrectionID.
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                    ' The caller's SqlParameter objects join this command's collection. A
                    ' SqlParameter can belong to only one collection, so reusing the same
                    ' instances in a later call throws ArgumentException. A parameter whose Value
                    ' is Nothing counts as not supplied; use DBNull.Value to write NULL.
                    scCommand.Parameters.AddRange(aspParams)
                    ' A missing ID affects zero rows without error, as in the other Update
                    ' overloads.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Update: Error updating record in table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update record in table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="guidRakeCorrectionID">Value to match to locate the record to assign.</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As Guid, ByVal strPileNumber As String, ByVal strRakeCorrection As String)

        ' scConnection must already be open and is left open. Both columns are overwritten, with
        ' Nothing written as NULL.
        Try

            ' Update the record.
            Const cstrUpdateSql As String = "UPDATE [RakeCorrection] SET [PileNumber] = @PileNumber, [RakeCorrection] = @RakeCorrection WHERE [RakeCorrectionID] = @RakeCorrectionID"
            Using scCommand As New SqlCommand(cstrUpdateSql, scConnection)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                End If
                If strRakeCorrection Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                End If
                scCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Update: Error updating record in table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update record in table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="guidRakeCorrectionID">Value to match to locate the record to assign.</param>
    ''' <param name="aspParams">Parameters naming the columns to assign, each with a leading '@'.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' These are the same rules as the connection-less ParamArray overload: names start with
        ' '@' and match columns, at least one parameter, fresh SqlParameter instances, no
        ' @RakeCorrectionID. The caller's connection must be open and is left open.
        Try

            ' Build the SET clause from the supplied parameters.
            Dim arrstrSetClause As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                arrstrSetClause.Add("[" & spParam.ParameterName.TrimStart(CChar("@")) & "] = " & spParam.ParameterName)
            Next

            Dim strUpdateSql As String = "UPDATE [RakeCorrection] SET " & String.Join(", ", arrstrSetClause.ToArray) & " WHERE [RakeCorrectionID] = @RakeCorrectionID"
            Using scCommand As New SqlCommand(strUpdateSql, scConnection)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                ' Each SqlParameter must not already belong to another command's collection.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Update: Error updating record in table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update record in table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="stTransaction">An SqlTransaction that should be used when communicating with the database.</param>
    ''' <param name="guidRakeCorrectionID">Value to match to locate the record to assign.</param>
    ''' <param name="strPileNumber">Value to assign to column [PileNumber].</param>
    ''' <param name="strRakeCorrection">Value to assign to column [RakeCorrection].</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As Guid, ByVal strPileNumber As String, ByVal strRakeCorrection As String)

        ' stTransaction must belong to scConnection. Both columns are overwritten, and the change
        ' is kept only if the caller commits.
        Try

            ' Update the record.
            Const cstrUpdateSql As String = "UPDATE [RakeCorrection] SET [PileNumber] = @PileNumber, [RakeCorrection] = @RakeCorrection WHERE [RakeCorrectionID] = @RakeCorrectionID"
            Using scCommand As New SqlCommand(cstrUpdateSql, scConnection, stTransaction)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@PileNumber", SqlDbType.NVarChar)).Value = strPileNumber
                End If
                If strRakeCorrection Is Nothing Then
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add(New SqlParameter("@RakeCorrection", SqlDbType.NVarChar)).Value = strRakeCorrection
                End If
                scCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Update: Error updating record in table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update record in table [RakeCorrection].
    ''' </summary>
    ''' <param name="scConnection">An open database connection that should be used when communicating with the database.</param>
    ''' <param name="stTransaction">An SqlTransaction that should be used when communicating with the database.</param>
    ''' <param name="guidRakeCorrectionID">Value to match to locate the record to assign.</param>
    ''' <param name="aspParams">Parameters naming the columns to assign, each with a leading '@'.</param>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' These are the same naming and parameter rules as the other ParamArray overloads. The
        ' update runs inside stTransaction, so the caller decides commit or rollback.
        Try

            ' Build the SET clause from the supplied parameters.
            Dim arrstrSetClause As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                arrstrSetClause.Add("[" & spParam.ParameterName.TrimStart(CChar("@")) & "] = " & spParam.ParameterName)
            Next

            Dim strUpdateSql As String = "UPDATE [RakeCorrection] SET " & String.Join(", ", arrstrSetClause.ToArray) & " WHERE [RakeCorrectionID] = @RakeCorrectionID"
            Using scCommand As New SqlCommand(strUpdateSql, scConnection, stTransaction)
                scCommand.Parameters.Add(New SqlParameter("@RakeCorrectionID", SqlDbType.UniqueIdentifier)).Value = guidRakeCorrectionID
                ' Each SqlParameter must not already belong to another command's collection.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Update: Error updating record in table ""RakeCorrection"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Get DataRow. "

    ''' <summary>
    ''' Get single instance of clsDrRakeCorrection based on table [RakeCorrection].
    ''' </summary>
    ''' <returns>If no records are found, Nothing is returned.</returns>
    Public Shared Function GetDataRow() As clsDrRakeCorrection

        ' Starting from Nothing means an empty table returns Nothing rather than throwing.
        Dim dr As clsDrRakeCorrection = Nothing
        Try

            ' Query the database and retrieve record.
            Const cstrSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                ' The query has no WHERE or ORDER BY, so every row is loaded to return one. Which
                ' row comes first is not defined by SQL.
                Using scCommand As New SqlCommand(cstrSQL, scConnection)
                    Using adData As New SqlDataAdapter(scCommand)
                        Using dt As New clsDtRakeCorrection
                            adData.Fill(dt)
                            ' DirectCast relies on clsDtRakeCorrection producing
                            ' clsDrRakeCorrection rows. Any other row type throws
                            ' InvalidCastException, which is wrapped below.
                            If dt.Rows.Count > 0 Then dr = DirectCast(dt.Rows(0), clsDrRakeCorrection)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch threadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & ex.Message, ex)
        End Try

        ' Return the row found or Nothing.
        Return dr

    End Function

#End Region

End Class
