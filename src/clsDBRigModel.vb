' Provides data access for the RigModel table: it inserts rows, updates rows and reads single
' rows, each as parameterized SQL run through ADO.NET SqlClient. Writes come in three forms. One
' opens and closes its own connection from g_strConnectionString, one runs on an open connection
' the caller supplies, and one also enlists in the caller's SqlTransaction so several writes
' commit or roll back together. Reads always open their own connection. The ParamArray overloads
' turn each SqlParameter name into a column name, so a parameter called @RigNo both names the
' [RigNo] column and carries its value.
Imports System.Data.SqlClient


Friend Partial NotInheritable Class clsDBRigModel
#Region "Insert Methods"
  ''' <summary>
  ''' Generates the new key on the client with Guid.NewGuid before the INSERT, so the ID is known
  ''' without reading it back from the server, and returns it. On any failure no ID is returned and
  ''' the wrapped exception propagates instead.
  ''' </summary>
  Public Shared Function Insert(strRigNo As String, blnIsActive As Boolean) As Guid
    Try
      Dim strSQL As String = "INSERT INTO [RigModel] ([RigModelID], [RigNo], [IsActive]) " & _
                             "VALUES (@RigModelID, @RigNo, @IsActive)"
      Dim guidRigModelID As Guid = Guid.NewGuid

      ' The connection lives only for this call: it is opened here and disposed by Using even when
      ' the INSERT throws, so no connection stays open after an error.
      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
          scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          scCommand.ExecuteNonQuery()
        End Using

        scConnection.Close()
      End Using

      Return guidRigModelID
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' Every other failure, such as a SqlException from a constraint or a failed Open, becomes an
      ' ApplicationException that carries the original as InnerException and repeats its message
      ' after a method and table label.
      Throw New ApplicationException("clsDBRigModel.Insert: Error inserting record to table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Runs the same INSERT as the generating overload, but the caller chooses the key, for example
  ''' one already written into related rows. If the table rejects that key, the SqlException
  ''' surfaces wrapped.
  ''' </summary>
  Public Shared Sub Insert(guidRigModelID As Guid, strRigNo As String, blnIsActive As Boolean)
    Try
      Dim strSQL As String = "INSERT INTO [RigModel] ([RigModelID], [RigNo], [IsActive]) " & _
                             "VALUES (@RigModelID, @RigNo, @IsActive)"

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
          scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          scCommand.ExecuteNonQuery()
        End Using

        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Insert: Error inserting record to table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Runs on a connection the caller owns. It must already be open, and it is left open afterwards
  ''' so several statements can share it. No transaction is set on the command, so this cannot be
  ''' used while the connection has a pending local SqlTransaction, because SqlClient refuses such
  ''' commands; use the transaction overload then.
  ''' </summary>
  Public Shared Function Insert(scConnection As SqlClient.SqlConnection, strRigNo As String, blnIsActive As Boolean) As Guid
    Try
      Dim strSQL As String = "INSERT INTO [RigModel] ([RigModelID], [RigNo], [IsActive]) " & _
                             "VALUES (@RigModelID, @RigNo, @IsActive)"
      Dim guidRigModelID As Guid = Guid.NewGuid

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        scCommand.ExecuteNonQuery()
      End Using

      Return guidRigModelID
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Insert: Error inserting record to table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Takes a caller-chosen key on a caller-owned open connection, which is neither opened nor
  ''' closed here.
  ''' </summary>
  Public Shared Sub Insert(scConnection As SqlClient.SqlConnection, guidRigModelID As Guid, strRigNo As String, blnIsActive As Boolean)
    Try
      Dim strSQL As String = "INSERT INTO [RigModel] ([RigModelID], [RigNo], [IsActive]) " & _
                             "VALUES (@RigModelID, @RigNo, @IsActive)"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        scCommand.ExecuteNonQuery()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Insert: Error inserting record to table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Enlists the command in stTransaction, which must belong to scConnection. The row becomes
  ''' permanent only when the caller commits, and a rollback discards it even though the generated
  ''' ID has already been returned.
  ''' </summary>
  Public Shared Function Insert(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, strRigNo As String, blnIsActive As Boolean) As Guid
    Try
      Dim strSQL As String = "INSERT INTO [RigModel] ([RigModelID], [RigNo], [IsActive]) " & _
                             "VALUES (@RigModelID, @RigNo, @IsActive)"
      Dim guidRigModelID As Guid = Guid.NewGuid

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        scCommand.ExecuteNonQuery()
      End Using

      Return guidRigModelID
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Insert: Error inserting record to table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Combines a caller-chosen key with the caller's connection and transaction, so several related
  ''' inserts can share one commit.
  ''' </summary>
  Public Shared Sub Insert(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, guidRigModelID As Guid, strRigNo As String, blnIsActive As Boolean)
    Try
      Dim strSQL As String = "INSERT INTO [RigModel] ([RigModelID], [RigNo], [IsActive]) " & _
                             "VALUES (@RigModelID, @RigNo, @IsActive)"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        scCommand.ExecuteNonQuery()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Insert: Error inserting record to table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub
#End Region


#Region "Update Methods"
  ''' <summary>
  ''' Overwrites both RigNo and IsActive for the row with the given ID. The affected-row count from
  ''' ExecuteNonQuery is discarded, so an ID that matches no row completes silently with nothing
  ''' changed.
  ''' </summary>
  Public Shared Sub Update(guidRigModelID As Guid, strRigNo As String, blnIsActive As Boolean)
    Try
      Dim strSQL As String = "UPDATE [RigModel] SET " & _
                             "[RigNo] = @RigNo, " & _
                             "[IsActive] = @IsActive " & _
                             "WHERE [RigModelID] = @RigModelID"

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
          scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
          scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
          scCommand.ExecuteNonQuery()
        End Using

        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Update: Error updating record in table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  Public Shared Sub Update(guidRigModelID As Guid, ParamArray aspParams() As SqlClient.SqlParameter)
    Try
      Dim strUpdate As New List(Of String)
      For Each spParameter As SqlClient.SqlParameter In aspParams
        ' Names without a leading '@' are rejected before any SQL is built. The
        ' ApplicationException raised here is caught by this method's own general handler and
        ' wrapped again, so callers find it as InnerException.
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        ' TrimStart removes the leading '@' to form the bracketed column name. Names come straight
        ' from the parameters, so they must match real RigModel columns or the server rejects the
        ' statement.
        strUpdate.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
      Next

      ' The SET items are comma-separated in the order the parameters were passed; the key
      ' condition is always appended last.
      Dim strSQL As String = "UPDATE [RigModel] SET " & String.Join(", ", strUpdate.ToArray) & " WHERE [RigModelID] = @RigModelID"

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' @RigModelID is added first and the caller's own SqlParameter objects follow. Each one
          ' passed must not already belong to another command's parameter collection, or AddRange
          ' throws.
          scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
          scCommand.Parameters.AddRange(aspParams)
          scCommand.ExecuteNonQuery()
        End Using

        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Update: Error updating record in table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  Public Shared Sub Update(scConnection As SqlClient.SqlConnection, guidRigModelID As Guid, strRigNo As String, blnIsActive As Boolean)
    Try
      Dim strSQL As String = "UPDATE [RigModel] SET " & _
                             "[RigNo] = @RigNo, " & _
                             "[IsActive] = @IsActive " & _
                             "WHERE [RigModelID] = @RigModelID"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        scCommand.ExecuteNonQuery()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Update: Error updating record in table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Builds the same column-per-parameter SET list as the self-connecting overload, but runs on the
  ''' caller's open connection and leaves it open.
  ''' </summary>
  Public Shared Sub Update(scConnection As SqlClient.SqlConnection, guidRigModelID As Guid, ParamArray aspParams() As SqlClient.SqlParameter)
    Try
      Dim strUpdate As New List(Of String)
      For Each spParameter As SqlClient.SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        strUpdate.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
      Next

      Dim strSQL As String = "UPDATE [RigModel] SET " & String.Join(", ", strUpdate.ToArray) & " WHERE [RigModelID] = @RigModelID"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.AddRange(aspParams)
        scCommand.ExecuteNonQuery()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Update: Error updating record in table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  Public Shared Sub Update(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, guidRigModelID As Guid, strRigNo As String, blnIsActive As Boolean)
    Try
      Dim strSQL As String = "UPDATE [RigModel] SET " & _
                             "[RigNo] = @RigNo, " & _
                             "[IsActive] = @IsActive " & _
                             "WHERE [RigModelID] = @RigModelID"

      ' The transaction is set on the command, so the overwrite is held until the caller commits
      ' and is undone on rollback.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
        scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
        scCommand.ExecuteNonQuery()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Update: Error updating record in table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Builds the column-per-parameter SET list, runs it inside the caller's transaction and leaves
  ''' the connection and the commit decision to the caller.
  ''' </summary>
  Public Shared Sub Update(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, guidRigModelID As Guid, ParamArray aspParams() As SqlClient.SqlParameter)
    Try
      Dim strUpdate As New List(Of String)
      For Each spParameter As SqlClient.SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        strUpdate.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & spParameter.ParameterName)
      Next

      Dim strSQL As String = "UPDATE [RigModel] SET " & String.Join(", ", strUpdate.ToArray) & " WHERE [RigModelID] = @RigModelID"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.Add("@RigModelID", SqlDbType.UniqueIdentifier).Value = guidRigModelID
        scCommand.Parameters.AddRange(aspParams)
        scCommand.ExecuteNonQuery()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.Update: Error updating record in table ""RigModel"": " & ex.Message, ex)
    End Try
  End Sub
#End Region


#Region "Get Data Methods"
  ''' <summary>
  ''' Reads the whole table with no WHERE clause and returns only the first row filled, or Nothing
  ''' when the table is empty. With no ORDER BY, which row comes first is up to the server.
  ''' </summary>
  Public Shared Function GetDataRow() As clsDrRigModel
    Dim drData As clsDrRigModel = Nothing

    Try
      Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
            ' clsDtRigModel is filled so that Rows(0) can be assigned to the clsDrRigModel result.
            ' That assignment is a runtime narrowing from DataRow, which relies on this table
            ' producing rows of that type.
            Using dtDataTable As New clsDtRigModel
              daAdapter.Fill(dtDataTable)
              If dtDataTable.Rows.Count > 0 Then
                drData = dtDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

      ' drData is still Nothing here when no rows came back, so callers must test for Nothing
      ' before using the row.
      Return drData
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function

  Public Shared Function GetDataRow(ParamArray aspParams() As SqlClient.SqlParameter) As clsDrRigModel
    Dim drData As clsDrRigModel = Nothing

    Try
      Dim strWhere As New List(Of String)
      Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

      For Each spParameter As SqlClient.SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        ' Trim strips '@' from both ends of the name here, whereas the Update overloads strip it
        ' only from the start.
        strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next

      ' With no parameters the WHERE clause is left off, so the query reads the whole table just
      ' like the parameterless overload.
      If strWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
      End If

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' The same parameter objects that produced the condition names are attached here, so
          ' each placeholder in the WHERE text has a matching value.
          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
            Using dtDataTable As New clsDtRigModel
              daAdapter.Fill(dtDataTable)
              If dtDataTable.Rows.Count > 0 Then
                drData = dtDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

      Return drData
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Works like the equality search, except that string values are matched with LIKE; conditions
  ''' are still ANDed and only the first matching row is returned.
  ''' </summary>
  Public Shared Function GetDataRowLike(ParamArray aspParams() As SqlClient.SqlParameter) As clsDrRigModel
    Dim drData As clsDrRigModel = Nothing

    Try
      Dim strWhere As New List(Of String)
      Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

      For Each spParameter As SqlClient.SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        End If
        ' The choice rests on the runtime type of Value. A String uses LIKE, so '%' and '_' in it
        ' act as wildcards: @RigNo = "R1%" matches every RigNo starting with R1. Any other value,
        ' such as a Guid or Boolean, is compared with '='.
        If TypeOf spParameter.Value Is String Then
          strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
        Else
          strWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
        End If
      Next

      ' Without parameters no filter is added, and the first row of the whole table is returned.
      If strWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
      End If

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
            Using dtDataTable As New clsDtRigModel
              daAdapter.Fill(dtDataTable)
              If dtDataTable.Rows.Count > 0 Then
                drData = dtDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

      Return drData
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Key lookup: returns the row whose RigModelID equals the argument, or Nothing if no row has
  ''' that key.
  ''' </summary>
  Public Shared Function GetDataRow(guidRigModelID As Guid) As clsDrRigModel
    Dim drData As clsDrRigModel = Nothing

    Try
      Dim strSQL As String = "SELECT [RigModelID], [RigNo], [IsActive] " & _
                             "FROM [RigModel] " & _
                             "WHERE [RigModelID] = @RigModelID"

      Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
        scConnection.Open()

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
          ' AddWithValue infers the SQL type from the Guid value, which gives a uniqueidentifier
          ' parameter like the explicit Add calls in the write methods.
          scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)
          Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
            Using dtDataTable As New clsDtRigModel
              daAdapter.Fill(dtDataTable)
              If dtDataTable.Rows.Count > 0 Then drData = dtDataTable.Rows(0)
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

      Return drData
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)
    End Try
  End Function
#End Region

End Class
