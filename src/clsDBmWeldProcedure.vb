' Provides shared data-access routines for the mWeldProcedure table, which holds a WeldProcedureID
' key and a WeldProcedure text column: inserting rows, updating them, and reading one row into the
' typed clsDrmWeldProcedure row. Each Insert and Update comes in three connection shapes. One
' opens and closes its own connection from g_strConnectionString, one runs on a connection the
' caller has already opened, and one also enlists the command in the caller's SqlTransaction so
' several writes commit or roll back together. Insert overloads either generate the key with
' Guid.NewGuid and return it, or store a key the caller supplies. Update overloads either set just
' the WeldProcedure column or build the SET list from caller-named SqlParameters. Every method
' passes ThreadAbortException through untouched and wraps any other failure in an
' ApplicationException naming the method and table, keeping the original as the inner exception.
Imports System.Data.SqlClient
Imports System.Threading
Imports DigitalPilingSystem.clsDBmWeldProcedure

Partial Friend NotInheritable Class clsDBmWeldProcedure
    ''' <summary>
    ''' Opens its own connection and generates the new key itself; the key reaches the caller only
    ''' when the INSERT ran without error, because every failure path ends in a thrown exception
    ''' instead of a return.
    ''' </summary>
    Public Shared Function Insert(ByVal strWeldProcedure As String) As Guid
        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [mWeldProcedure] ([WeldProcedureID], [WeldProcedure]) " & _
                "VALUES (@WeldProcedureID, @WeldProcedure)"

            ' The key is assigned to the function result before the connection opens, but since
            ' all failures rethrow, the value is never handed back for a row that failed to
            ' insert.
            Insert = Guid.NewGuid()

            ' Using disposes the connection even when Open or ExecuteNonQuery throws, so the
            ' explicit Close at the end only runs on the success path.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = Insert
                    ' A Nothing description is stored as SQL NULL through DBNull.Value, while an
                    ' empty string is not treated as missing and is stored as an empty NVarChar
                    ' value.
                    If strWeldProcedure Is Nothing Then
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                    End If
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch eX As ThreadAbortException
            ' Rethrown bare so a thread abort keeps its own type and stack instead of being
            ' wrapped by the general handler below.
            Throw
        Catch ex As Exception
            ' The wrapper prefixes the method and table to the message and keeps the original as
            ' InnerException, so callers catching ApplicationException can still reach the
            ' SqlException details.
            Throw New ApplicationException("clsDBmWeldProcedure.Insert: Error inserting record to table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same statement as the Guid-returning overload, but with a caller-supplied key, for when the
    ''' key must be known before the row exists; no duplicate check is made here, so uniqueness is
    ''' left to the caller and the database.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidWeldProcedureID As Guid, ByVal strWeldProcedure As String)
        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [mWeldProcedure] ([WeldProcedureID], [WeldProcedure]) " & _
                "VALUES (@WeldProcedureID, @WeldProcedure)"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                    If strWeldProcedure Is Nothing Then
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                    End If
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Insert: Error inserting record to table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's connection without opening, closing or disposing it, so the connection
    ''' must already be open and stays owned by the caller; ExecuteNonQuery throws on a closed
    ''' connection, and that error arrives wrapped in ApplicationException.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strWeldProcedure As String) As Guid
        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [mWeldProcedure] ([WeldProcedureID], [WeldProcedure]) " & _
                "VALUES (@WeldProcedureID, @WeldProcedure)"

            Insert = Guid.NewGuid()

            ' Only the command is disposed here, so the connection outlives the call and the
            ' caller can issue further statements on it.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = Insert
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Insert: Error inserting record to table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Caller-owned open connection plus caller-supplied key; the rules of the two overloads above
    ''' both apply.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid, ByVal strWeldProcedure As String)
        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [mWeldProcedure] ([WeldProcedureID], [WeldProcedure]) " & _
                "VALUES (@WeldProcedureID, @WeldProcedure)"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Insert: Error inserting record to table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The insert becomes permanent only when the caller commits stTransaction; after a rollback,
    ''' the Guid already returned refers to no row.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWeldProcedure As String) As Guid
        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [mWeldProcedure] ([WeldProcedureID], [WeldProcedure]) " & _
                "VALUES (@WeldProcedureID, @WeldProcedure)"

            Insert = Guid.NewGuid()

            ' SqlClient rejects a command on a connection with a pending local transaction unless
            ' the command carries that transaction, which is why stTransaction is passed into the
            ' constructor.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = Insert
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Insert: Error inserting record to table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Transaction-enlisted insert with a caller-supplied key; a failure is reported but not rolled
    ''' back here, leaving commit or rollback to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid, ByVal strWeldProcedure As String)
        Dim strSQL As String

        Try
            strSQL = "INSERT INTO [mWeldProcedure] ([WeldProcedureID], [WeldProcedure]) " & _
                "VALUES (@WeldProcedureID, @WeldProcedure)"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Insert: Error inserting record to table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites only the WeldProcedure column of the row whose key matches; passing Nothing
    ''' clears it to NULL.
    ''' </summary>
    Public Shared Sub Update(ByVal guidWeldProcedureID As Guid, ByVal strWeldProcedure As String)
        Dim strSQL As String

        Try
            strSQL = "UPDATE [mWeldProcedure] SET [WeldProcedure] = @WeldProcedure" & _
                " WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID

                    If strWeldProcedure Is Nothing Then
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                    End If

                    ' The affected-row count is discarded, so a key that matches no row completes
                    ' without error and without any change.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Update: Error updating record in table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates any set of columns in one statement: each SqlParameter names a column through its
    ''' ParameterName, and its value becomes that column's new value.
    ''' </summary>
    Public Shared Sub Update(ByVal guidWeldProcedureID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim lstParams As New List(Of String)
        Dim strSQL As String

        Try
            ' Example: a single @WeldProcedure parameter yields "UPDATE [mWeldProcedure] SET
            ' [WeldProcedure] = @WeldProcedure WHERE [WeldProcedureID] = @WeldProcedureID", and
            ' each further parameter adds ", [Name] = @Name". At least one parameter is needed,
            ' since the SET list is built only from them.
            For Each scParameter As SqlParameter In aspParams
                ' This throw happens inside the Try, so the general handler wraps it again and the
                ' caller sees the message prefixed with "clsDBmWeldProcedure.Update: Error
                ' updating record".
                If Not scParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParameter.ParameterName)
                End If

                ' TrimStart removes every leading @, leaving the bare name inside brackets; that
                ' name must match an mWeldProcedure column for the statement to run.
                lstParams.Add("[" & scParameter.ParameterName.TrimStart("@"c) & "] = " & scParameter.ParameterName)
            Next

            strSQL = "UPDATE [mWeldProcedure] SET " & String.Join(", ", lstParams.ToArray()) & _
                " WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                    ' The caller's SqlParameter objects are added as given, with their own type
                    ' and value, after the key parameter. Unlike the single-column overloads,
                    ' Nothing is not turned into DBNull.Value here, so a caller who wants NULL
                    ' sets DBNull.Value on the parameter.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Update: Error updating record in table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Single-column update on the caller's already-open connection, which is neither opened nor
    ''' closed here.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid, _
        ByVal strWeldProcedure As String)
        Dim strSQL As String

        Try
            strSQL = "UPDATE [mWeldProcedure] SET [WeldProcedure] = @WeldProcedure" & _
                " WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Update: Error updating record in table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Column-list update on the caller's open connection, with the SQL built exactly as in the
    ''' connection-owning overload.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid, _
        ByVal ParamArray aspParams() As SqlParameter)
        Dim lstParams As New List(Of String)
        Dim strSQL As String

        Try
            For Each scParameter As SqlParameter In aspParams
                If Not scParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParameter.ParameterName)
                End If

                lstParams.Add("[" & scParameter.ParameterName.TrimStart("@"c) & "] = " & scParameter.ParameterName)
            Next

            strSQL = "UPDATE [mWeldProcedure] SET " & String.Join(", ", lstParams.ToArray()) & _
                " WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Update: Error updating record in table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Single-column update enlisted in stTransaction; the change is permanent only once the caller
    ''' commits.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid, _
        ByVal strWeldProcedure As String)
        Dim strSQL As String

        Try
            strSQL = "UPDATE [mWeldProcedure] SET [WeldProcedure] = @WeldProcedure" & _
                " WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                If strWeldProcedure Is Nothing Then
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WeldProcedure", SqlDbType.NVarChar).Value = strWeldProcedure
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Update: Error updating record in table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Column-list update inside the caller's transaction, so several columns change together with
    ''' other writes in the same commit.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid, _
        ByVal ParamArray aspParams() As SqlParameter)
        Dim lstParams As New List(Of String)
        Dim strSQL As String

        Try
            For Each scParameter As SqlParameter In aspParams
                If Not scParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParameter.ParameterName)
                End If

                lstParams.Add("[" & scParameter.ParameterName.TrimStart("@"c) & "] = " & scParameter.ParameterName)
            Next

            strSQL = "UPDATE [mWeldProcedure] SET " & String.Join(", ", lstParams.ToArray()) & _
                " WHERE [WeldProcedureID] = @WeldProcedureID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@WeldProcedureID", SqlDbType.UniqueIdentifier).Value = guidWeldProcedureID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Update: Error updating record in table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every row with no filter and no ORDER BY, fills the typed table, and returns the first
    ''' row, or Nothing when the table is empty. Which row comes first is whatever order the server
    ''' returns.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrmWeldProcedure
        Dim strSQL As String

        ' Preset so the function yields Nothing when the fill brings back no rows.
        GetDataRow = Nothing

        Try
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using scDataAdapter As New SqlDataAdapter(scCommand)
                        Using tblData As New clsDtmWeldProcedure
                            ' The connection is already open, so Fill uses it as it is and leaves
                            ' it open for the Close below.
                            scDataAdapter.Fill(tblData)

                            If tblData.Rows.Count > 0 Then
                                GetDataRow = tblData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row matching every supplied column = value condition, or Nothing when none
    ''' match. With no parameters no WHERE is added, and it behaves like the parameterless overload.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrmWeldProcedure
        Dim lstParams As New List(Of String)
        Dim strSQL As String

        GetDataRow = Nothing

        Try
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each scParameter As SqlParameter In aspParams
                If Not scParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParameter.ParameterName)
                End If

                ' Trim, unlike the TrimStart used in Update, strips @ from both ends of the name.
                ' For example, @WeldProcedure produces "[WeldProcedure] = @WeldProcedure".
                lstParams.Add("[" & scParameter.ParameterName.Trim("@"c) & "] = " & scParameter.ParameterName)
            Next

            If lstParams.Count > 0 Then
                ' Conditions are joined with AND, so two parameters give "WHERE [WeldProcedureID]
                ' = @WeldProcedureID AND [WeldProcedure] = @WeldProcedure", and a row must satisfy
                ' both.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The parameters are attached before the adapter runs the command, because the
                    ' WHERE text already refers to them by name.
                    scCommand.Parameters.AddRange(aspParams)
                    Using scDataAdapter As New SqlDataAdapter(scCommand)
                        Using tblData As New clsDtmWeldProcedure
                            scDataAdapter.Fill(tblData)

                            If tblData.Rows.Count > 0 Then
                                GetDataRow = tblData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch eX As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try
    End Function
End Class
