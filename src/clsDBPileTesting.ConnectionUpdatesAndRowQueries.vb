' Reads and writes records of the PileTesting table. Four Update overloads change one record,
' found by its GUID. The read functions return either the first matching row as a clsDrPileTesting
' or all matching rows as a clsDtPileTesting. Updates run on a connection the caller supplies, and
' optionally a transaction, so the caller opens, commits and closes it; each read opens and
' disposes its own connection built from g_strConnectionString. The filtering overloads take
' SqlParameter objects whose names, minus the '@', are used as column names to build SET or WHERE
' clauses, while the values stay parameterized. Every routine rethrows ThreadAbortException
' unchanged and wraps any other failure in an ApplicationException that keeps the original as
' InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileTesting

    ''' <summary>
    ''' Overwrites all seven data columns of the row whose PileTestingID matches. The connection
    ''' must already be open, because ExecuteNonQuery does not open it. If no row has that ID, the
    ''' statement affects zero rows and no error is raised, since the affected-row count is not
    ''' checked.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidPileTestingID As Guid, _
                             ByVal strPileNumber As String, _
                             ByVal shtPileTestingType As Nullable(Of Short), _
                             ByVal strPileTestingTypeName As String, _
                             ByVal dtCreatedDate As Nullable(Of Date), _
                             ByVal dtModifiedDate As Nullable(Of Date), _
                             ByVal strZone As String, _
                             ByVal blnIsActive As Boolean)
        Try
            Dim strSQL As String
            strSQL = "UPDATE [PileTesting] " & _
                     "SET " & _
                         "[PileNumber] = @PileNumber, " & _
                         "[PileTestingType] = @PileTestingType, " & _
                         "[PileTestingTypeName] = @PileTestingTypeName, " & _
                         "[CreatedDate] = @CreatedDate, " & _
                         "[ModifiedDate] = @ModifiedDate, " & _
                         "[Zone] = @Zone, " & _
                         "[IsActive] = @IsActive " & _
                     "WHERE [PileTestingID] = @PileTestingID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID
                ' A Nothing argument becomes DBNull.Value, so the column is written as SQL NULL.
                ' The same pattern applies to each nullable column below.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If shtPileTestingType Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    ' A Short? that has a value is boxed as its underlying Short, matching
                    ' SmallInt's range of -32768 to 32767.
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                End If
                If strPileTestingTypeName Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' SqlDbType.DateTime only covers years 1753 to 9999. An earlier Date such as
                    ' Date.MinValue fails at execution and surfaces as the wrapped
                    ' ApplicationException.
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                ' Boolean maps to Bit: True is stored as 1 and False as 0.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                scCommand.ExecuteNonQuery()
            End Using
        Catch excError As Threading.ThreadAbortException
            ' Rethrowing ThreadAbortException unwrapped keeps its type visible to callers. The
            ' runtime would raise it again at the end of the Catch block anyway.
            Throw
        Catch excError As Exception
            ' The original exception, often a SqlException, stays available as InnerException with
            ' its error number and details.
            Throw New ApplicationException("clsDBPileTesting.Update: Error updating record in table ""PileTesting"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update that sets only the columns named by the supplied parameters and leaves every
    ''' other column of the row unchanged.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidPileTestingID As Guid, _
                             ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim lstAssignmentList As New List(Of String)
            ' Each parameter name doubles as a column name: "@Zone" yields "[Zone] = @Zone".
            ' TrimStart removes only leading '@' characters. The name is bracketed but otherwise
            ' accepted as given, so it must be a real column of PileTesting.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstAssignmentList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSQL As String
            ' Example: parameters @Zone and @IsActive give "UPDATE [PileTesting] SET [Zone] =
            ' @Zone, [IsActive] = @IsActive WHERE [PileTestingID] = @PileTestingID". A caller's
            ' parameter must not itself be named @PileTestingID, because that name is already
            ' taken by the key.
            strSQL = "UPDATE [PileTesting] " & _
                     "SET " & String.Join(", ", lstAssignmentList.ToArray) & " " & _
                     "WHERE [PileTestingID] = @PileTestingID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID
                ' AddRange attaches the caller's SqlParameter objects themselves. A SqlParameter
                ' can belong to only one parameter collection, so each call needs instances that
                ' are not attached to another command.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.Update: Error updating record in table ""PileTesting"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' Same full-row update as the first overload, but enlisted in stTransaction. The write commits
    ''' or rolls back with that transaction, which the caller owns and must finish.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidPileTestingID As Guid, _
                             ByVal strPileNumber As String, _
                             ByVal shtPileTestingType As Nullable(Of Short), _
                             ByVal strPileTestingTypeName As String, _
                             ByVal dtCreatedDate As Nullable(Of Date), _
                             ByVal dtModifiedDate As Nullable(Of Date), _
                             ByVal strZone As String, _
                             ByVal blnIsActive As Boolean)
        Try
            Dim strSQL As String
            strSQL = "UPDATE [PileTesting] " & _
                     "SET " & _
                         "[PileNumber] = @PileNumber, " & _
                         "[PileTestingType] = @PileTestingType, " & _
                         "[PileTestingTypeName] = @PileTestingTypeName, " & _
                         "[CreatedDate] = @CreatedDate, " & _
                         "[ModifiedDate] = @ModifiedDate, " & _
                         "[Zone] = @Zone, " & _
                         "[IsActive] = @IsActive " & _
                     "WHERE [PileTestingID] = @PileTestingID"
            ' Passing the transaction to the command is required. SqlClient rejects a command on a
            ' connection with a pending local transaction unless the command carries that
            ' transaction, and the transaction must belong to scConnection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If shtPileTestingType Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                End If
                If strPileTestingTypeName Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
                scCommand.ExecuteNonQuery()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.Update: Error updating record in table ""PileTesting"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. The SET clause is built from the parameter
    ''' names exactly as in the non-transactional partial overload.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidPileTestingID As Guid, _
                             ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim lstAssignmentList As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstAssignmentList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSQL As String
            strSQL = "UPDATE [PileTesting] " & _
                     "SET " & String.Join(", ", lstAssignmentList.ToArray) & " " & _
                     "WHERE [PileTestingID] = @PileTestingID"
            ' The command carries stTransaction, so the change is visible to other work in the
            ' same transaction before commit.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.Update: Error updating record in table ""PileTesting"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row of the unfiltered SELECT, or Nothing when the table is empty. Without
    ''' ORDER BY, SQL Server does not guarantee which row comes first. All rows are filled into
    ''' memory before one is picked.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrPileTesting
        Dim drRow As clsDrPileTesting = Nothing
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"
            ' Each read opens its own connection. The nested Using blocks dispose the command,
            ' adapter and connection even when Fill throws.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDtPileTesting
                            sdaAdapter.Fill(dtTable)
                            ' DirectCast requires the typed table to hold clsDrPileTesting rows.
                            ' Any other row type throws InvalidCastException, which the Catch
                            ' wraps like any other error.
                            If dtTable.Rows.Count > 0 Then drRow = DirectCast(dtTable.Rows(0), clsDrPileTesting)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' Returns the first row that matches every supplied parameter by equality. With no parameters
    ''' it runs the same unfiltered query as the parameterless overload.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As clsDrPileTesting
        Dim drRow As clsDrPileTesting = Nothing
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim("@"c) strips '@' from both ends of the name. Example: @PileNumber = "P-12"
                ' and @IsActive = True give "WHERE [PileNumber] = @PileNumber AND [IsActive] =
                ' @IsActive".
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' WHERE is appended only when there is a condition; otherwise Join would produce an
            ' empty string and the SQL would end in a bare "WHERE ".
            If lstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Only names go into the SQL text. The values travel as parameters, so quotes
                    ' or wildcards inside them are not read as SQL here.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDtPileTesting
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then drRow = DirectCast(dtTable.Rows(0), clsDrPileTesting)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' Same as the filtered GetDataRow, except String-valued parameters are compared with LIKE. The
    ''' caller supplies wildcards in the value: "P-1%" matches "P-12" and "P-100". A value with no %
    ''' or _ behaves like an equality test, with case handled by the column's collation.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As clsDrPileTesting
        Dim drRow As clsDrPileTesting = Nothing
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice depends on the runtime type of Value, not on SqlDbType. Numbers,
                ' dates, GUIDs, Booleans and DBNull use "=", while any String uses LIKE.
                If TypeOf spParam.Value Is String Then
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDtPileTesting
                            sdaAdapter.Fill(dtTable)
                            ' When several rows match the pattern, only the first returned by the
                            ' server is kept.
                            If dtTable.Rows.Count > 0 Then drRow = DirectCast(dtTable.Rows(0), clsDrPileTesting)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' Fetches the row whose PileTestingID equals the given Guid, or returns Nothing when none
    ''' exists. This is the usual way to re-read one record after an Update.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidPileTestingID As Guid) As clsDrPileTesting
        Dim drRow As clsDrPileTesting = Nothing
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] " & _
                     "WHERE [PileTestingID] = @PileTestingID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid value, so no explicit
                    ' SqlDbType is needed.
                    scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDtPileTesting
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then drRow = DirectCast(dtTable.Rows(0), clsDrPileTesting)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' Returns every row of the table in a new clsDtPileTesting that the caller then owns. An empty
    ''' table gives a table with zero rows, not Nothing.
    ''' </summary>
    Public Shared Function GetDataTable() As clsDtPileTesting
        Dim dtTable As clsDtPileTesting
        Try
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created only after the connection has opened. If anything
                        ' throws, control leaves through the Catch, so the unassigned variable is
                        ' never returned.
                        dtTable = New clsDtPileTesting
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return dtTable
    End Function

    ''' <summary>
    ''' Returns all rows ordered by strOrderBy. ORDER BY columns cannot be SQL parameters, so the
    ''' text is concatenated into the statement and must first pass the pattern check.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPileTesting
        Dim dtTable As clsDtPileTesting
        Try
            ' Only column names of the table, optionally bracketed and followed by ASC or DESC, may be used for sorting
            Dim strColumn As String = "\s*\[?(PileTestingID|PileNumber|PileTestingType|PileTestingTypeName|CreatedDate|ModifiedDate|Zone|IsActive)\]?(\s+(ASC|DESC))?\s*"
            ' Example: "PileNumber DESC, [Zone]" and "zone asc" match, since case is ignored and
            ' spaces around names and commas are allowed. A semicolon, a function call, an
            ' unlisted column or an empty string fails, and the method throws before any
            ' connection is opened.
            If Not Regex.IsMatch(strOrderBy, "^" & strColumn & "(," & strColumn & ")*$", RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] " & _
                     "ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New clsDtPileTesting
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return dtTable
    End Function

    Public Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As clsDtPileTesting
        Dim dtTable As clsDtPileTesting
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSQL As String
            strSQL = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The column name comes from the parameter name, as in GetDataRow. Trim removes
                ' '@' from both ends, so "@Zone" maps to [Zone].
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's SqlParameter instances join this command's collection. They
                    ' must not already belong to another command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New clsDtPileTesting
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & excError.Message, excError)
        End Try
        Return dtTable
    End Function


End Class
