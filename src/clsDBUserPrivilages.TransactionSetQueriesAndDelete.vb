' Reads and deletes rows of the UserPrivilages table with ADO.NET, and declares a typed DataTable
' for that table. Every select method builds one SELECT over the same five columns, runs it
' through a SqlDataAdapter on the caller's connection and transaction, and returns a new
' clsDsUserPrivilages filled under the table name "UserPrivilages". The parameter-driven variants
' turn each SqlParameter's name into a column filter joined with AND. The Sort variants add a
' regex-checked ORDER BY, and the Like variants use LIKE for string values. The Delete overloads
' differ only in whether they open their own connection or use the caller's connection, with or
' without a transaction.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBUserPrivilages


#Region " Select Functions "

    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter) _
                             As clsDsUserPrivilages

        Try
            ' Holds one "[column] = @name" term per parameter, in the order the caller passed
            ' them.
            Dim alsWhere As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                ' The leading '@' is required because the same name is both stripped to form the
                ' column and kept as the SQL placeholder; without it the placeholder would not
                ' match the parameter the command binds.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@RoleID" becomes the column
                ' [RoleID].
                alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters no WHERE is added, so every row of the table is returned.
            If alsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same SqlParameter objects are bound to the command, so their names must
                ' match the placeholders written into the WHERE text above.
                scComm.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    ' The adapter opens and closes the connection itself only if it was closed; on
                    ' an open connection it runs inside the given transaction, which must belong
                    ' to that connection.
                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown as is, so it is not wrapped by the general
            ' handler below.
            Throw
        Catch ex As Exception
            ' Any other failure, including the missing-'@' check above, is wrapped with the table
            ' name and keeps the original as InnerException.
            Throw New System.ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Same filter building as GetDataSet, plus an optional ORDER BY that is checked against a
    ''' regex before it is appended to the SQL.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter) _
                             As clsDsUserPrivilages

        Try
            Dim alsWhere As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' Only column names with an optional ASC or DESC, separated by commas, are
            ' accepted; e.g. "[CreateDate] DESC, [RoleID]" passes, while anything with quotes,
            ' parentheses, dashes or semicolons throws before any SQL runs.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' The check runs before any command is built, so a rejected clause never reaches
                ' the server; the exception is then wrapped by the Catch below.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' A Nothing, empty or whitespace-only clause passes the regex (its body is optional)
            ' but adds no ORDER BY, leaving the rows unsorted.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter) _
                             As clsDsUserPrivilages

        Try
            Dim alsWhere As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends only on the runtime type of Value. Nothing, DBNull, Guid and
                ' date values all fall to the "=" branch below.
                If TypeOf (spParam.Value) Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Combines the LIKE rule of GetDataSetLike with the ORDER BY handling of GetDataSetSort,
    ''' filtering first and then appending the sort.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter) _
                             As clsDsUserPrivilages

        Try
            Dim alsWhere As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            ' This is the same pattern as in GetDataSetSort. A clause such as "[ModifiedDate]
            ' DESC, [UserID]" passes, while "CreateDate; DROP" fails on the semicolon.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' The sort is appended only after the WHERE text, keeping the clause order valid SQL.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Looks up by primary key value with a fixed query. The returned set holds the matching rows,
    ''' and is empty, not Nothing, when none match.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal guidUserPrivilagesID As Guid) _
                             As clsDsUserPrivilages

        Try
            ' The filter is fixed text, and the Guid travels only as the bound @UserPrivilagesID
            ' value.
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetDataSet: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Runs the same query as the Guid overload of GetDataSet; only the method name in its error
    ''' message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal guidUserPrivilagesID As Guid) _
                             As clsDsUserPrivilages

        Try
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Same parameter-to-column filter as GetDataSet, so with no parameters it returns the whole
    ''' table rather than a single record.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter) _
                             As clsDsUserPrivilages

        Try
            Dim alsWhere As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If alsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Same LIKE-for-strings rule as GetDataSetLike, with GetRecord in its error message. Several
    ''' rows may come back when a pattern matches more than one.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter) _
                             As clsDsUserPrivilages

        Try
            Dim alsWhere As New List(Of String)
            Dim strSQL As String = "SELECT [UserPrivilagesID], [UserID], [RoleID], [CreateDate], [ModifiedDate] FROM [UserPrivilages]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf (spParam.Value) Is String Then
                    alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alsWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If alsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(alsWhere.ToArray, " AND ")
            End If

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scComm)
                    Dim dsDataSet As New clsDsUserPrivilages

                    sdaAdapter.Fill(dsDataSet, "UserPrivilages")

                    Return dsDataSet
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.GetRecord: Error retrieving data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Function


#End Region

#Region " Insert Functions "


#End Region

#Region " Update Functions "


#End Region

#Region " Delete Functions "


    ''' <summary>
    ''' Opens its own connection from g_strConnectionString, so the delete commits on its own and
    ''' cannot take part in a caller's transaction.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidUserPrivilagesID As Guid)

        Try
            Dim strSQL As String = "DELETE FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            ' The Using block disposes the connection even when ExecuteNonQuery throws.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scComm As New SqlCommand(strSQL, scConnection)
                    scComm.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                    ' The affected-row count is discarded, so deleting an ID that does not exist
                    ' completes without error.
                    scComm.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.Delete: Error deleting data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the caller's connection, which must already be open because nothing here opens it. The
    ''' command carries no transaction, so it fails if a transaction is pending on that connection.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, _
                            ByVal guidUserPrivilagesID As Guid)

        Try
            Dim strSQL As String = "DELETE FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scComm As New SqlCommand(strSQL, scConnection)
                scComm.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                scComm.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.Delete: Error deleting data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Enlists the delete in the caller's transaction; it becomes permanent only when that
    ''' transaction commits, and a rollback undoes it.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal guidUserPrivilagesID As Guid)

        Try
            Dim strSQL As String = "DELETE FROM [UserPrivilages] WHERE [UserPrivilagesID] = @UserPrivilagesID"

            Using scComm As New SqlCommand(strSQL, scConnection, stTransaction)
                scComm.Parameters.AddWithValue("@UserPrivilagesID", guidUserPrivilagesID)
                scComm.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBUserPrivilages.Delete: Error deleting data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Removes every privilege row for one user in a single statement on a fresh connection, and
    ''' completes without error when the user has no rows.
    ''' </summary>
    Public Shared Sub DeletePrivilagesByUserID(ByVal guidUserID As Guid)

        Try
            Dim strSQL As String = "DELETE FROM [UserPrivilages] WHERE [UserID] = @UserID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scComm As New SqlCommand(strSQL, scConnection)
                    scComm.Parameters.AddWithValue("@UserID", guidUserID)
                    scComm.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As System.Exception
            ' Catches every exception, ThreadAbortException included, and wraps it with this
            ' method's name and the original as InnerException.
            Throw New System.ApplicationException("clsDBUserPrivilages.DeletePrivilagesByUserID: Error deleting data from table ""UserPrivilages"": " & ex.Message, ex)
        End Try

    End Sub


#End Region

#Region " DataTable Class "
    Partial Friend Class clsDtUserPrivilages
        Inherits System.Data.TypedTableBase(Of clsDrUserPrivilages)

        ''' <summary>
        ''' These fields are Nothing until assigned, and the column properties below return them
        ''' unchanged.
        ''' </summary>
        Private m_dcUserPrivilagesID As DataColumn
        Private m_dcUserID As DataColumn
        Private m_dcRoleID As DataColumn
        Private m_dcCreateDate As DataColumn
        Private m_dcModifiedDate As DataColumn

        Public Event UserPrivilagesRowChanging As UserPrivilagesRowChangeEventHandler
        Public Event UserPrivilagesRowChanged As UserPrivilagesRowChangeEventHandler

        ''' <summary>
        ''' BeginInit and EndInit bracket InitClass, so the table's schema is set up as one
        ''' initialization.
        ''' </summary>
        Public Sub New()
            Me.TableName = "UserPrivilages"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Copies settings from an existing table, reading table.DataSet, so the source table must
        ''' belong to a DataSet or these reads throw.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            Me.TableName = table.TableName
            ' Each setting is copied only when it differs from the DataSet's own, so a table that
            ' matches its DataSet keeps following the DataSet's value.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' The base constructor restores the serialized table, then InitVars runs.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            InitVars()
        End Sub
        Public ReadOnly Property UserPrivilagesIDColumn() As DataColumn
            Get
                Return m_dcUserPrivilagesID
            End Get
        End Property
        Public ReadOnly Property UserIDColumn() As DataColumn
            Get
                Return m_dcUserID
            End Get
        End Property
        Public ReadOnly Property RoleIDColumn() As DataColumn
            Get
                Return m_dcRoleID
            End Get
        End Property
        Public ReadOnly Property CreateDateColumn() As DataColumn
            Get
                Return m_dcCreateDate
            End Get
        End Property
        Public ReadOnly Property ModifiedDateColumn() As DataColumn
            Get
                Return m_dcModifiedDate
            End Get
        End Property

        ''' <summary>
        ''' Gives the number of rows currently in Rows, including rows marked deleted but not yet
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes into Rows and casts the row to clsDrUserPrivilages. An index outside 0 to Count
        ''' - 1 throws, and so does a row of another type.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrUserPrivilages
            Get
                Return CType(Me.Rows(index), clsDrUserPrivilages)
            End Get
        End Property

    End Class

#End Region


End Class
