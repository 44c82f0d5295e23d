' Reads and deletes rows of the zMenuTabConfig table through ADO.NET, using either a connection
' the caller supplies or one it opens itself. Each reader builds a SELECT of the four columns
' MenuID, MenuConfigID, MenuName and IsActive, adds a WHERE clause built from a MenuID key or from
' parameter names, and fills the zMenuTabConfig table of a new clsDszMenuTabConfig through a
' SqlDataAdapter. GetDataSetLikeSort also appends an ORDER BY, which BuildOrderByTrimmingBrackets
' rebuilds from a fixed column list. The deletes run a parameterized DELETE by MenuID. Each method
' rethrows ThreadAbortException as is and wraps any other failure in an ApplicationException that
' names the table.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports Microsoft.Synchronization.Data.SqlServer
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

Partial NotInheritable Class clsDBzMenuTabConfig

#Region " Table-specific Public Methods "

#Region "Generated Standard Methods"

    '****************************
    ' GetDataSetLikeSort
    '****************************
    Public Shared Function GetDataSetLikeSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDszMenuTabConfig

        ' Builds one WHERE term per parameter, using the parameter name with '@' trimmed as the
        ' column name. String values compare with LIKE, so the caller supplies any wildcards:
        ' @MenuName = "Main%" and @IsActive = True give WHERE [MenuName] LIKE @MenuName AND
        ' [IsActive] = @IsActive. With no parameters every row is returned, sorted.
        Try

            Dim strFields As New List(Of String)
            Dim spParam As SqlParameter
            Dim strSQL As String
            Dim com As SqlClient.SqlCommand
            Dim dap As SqlClient.SqlDataAdapter

            strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spParam In aspParams
                ' The name is also the placeholder in the SQL text. A name such as MenuName would
                ' yield [MenuName] = MenuName, which compares the column to itself instead of to
                ' the value, so it is rejected before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            If strFields.Count > 0 Then
                strSQL &= " WHERE " & Join(strFields.ToArray, " AND ")
            End If

            ' The caller's sort text is never appended as given; it is parsed and rebuilt from
            ' known column names, and any invalid term throws before the command is created.
            strSQL &= " ORDER BY " & BuildOrderByTrimmingBrackets(strOrderBy)
            com = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

            Using com
                ' Attaches the parameters whose names appear in the WHERE text, so their values
                ' bind to the placeholders built above.
                com.Parameters.AddRange(aspParams)
                dap = New SqlClient.SqlDataAdapter(com)
                Using dap
                    Dim dszNew As New clsDszMenuTabConfig()
                    ' If the connection is closed, Fill opens and closes it itself. Rows land in
                    ' the data set's zMenuTabConfig table, and a query that matches nothing leaves
                    ' that table empty rather than raising an error.
                    dap.Fill(dszNew, "zMenuTabConfig")
                    Return dszNew
                End Using
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            ' Passed through unwrapped so a thread abort is not reported as a data error; every
            ' other exception is wrapped below with the table name, and the original is kept as
            ' the inner exception.
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Function

    ''' <summary>
    ''' Turns a comma-separated sort expression into SQL that uses only names from a fixed column
    ''' list. Each term is split on spaces and tabs into a column and an optional ASC or DESC. Outer
    ''' brackets are trimmed, the name is matched case-insensitively, and its canonical spelling is
    ''' re-bracketed, so "menuname desc, [MenuID]" becomes "[MenuName] DESC, [MenuID]". Anything
    ''' else throws ApplicationException.
    ''' </summary>
    Private Shared Function BuildOrderByTrimmingBrackets(ByVal strOrderBy As String) As String
        Dim astrColumns() As String = {"MenuID", "MenuConfigID", "MenuName", "IsActive"}
        Dim strTerms As New List(Of String)
        For Each strTerm As String In strOrderBy.Split(","c)
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' An empty term has no parts, as from an empty string, a trailing comma or
            ' "MenuID,,MenuName", while "MenuName DESC x" has three parts; both cases are
            ' rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Only the brackets are trimmed, so "[MenuID]" and "MenuID" match the same column.
            Dim strColumn As String = astrParts(0).Trim("["c, "]"c)
            Dim intIndex As Integer = Array.FindIndex(astrColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If intIndex < 0 Then
                Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            End If
            ' The output uses the spelling from astrColumns rather than the caller's text, so only
            ' listed column names reach the SQL.
            Dim strTermSQL As String = "[" & astrColumns(intIndex) & "]"
            ' A term with no direction is left bare, so SQL Server applies its default ascending
            ' order to it.
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strTermSQL &= " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strTermSQL &= " DESC"
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            strTerms.Add(strTermSQL)
        Next
        Return Join(strTerms.ToArray, ", ")
    End Function

    '****************************
    ' GetDataSet
    '****************************
    Public Shared Function GetDataSet( _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal guidMenuID As System.Guid _
            ) As clsDszMenuTabConfig

        ' Returns a data set whose zMenuTabConfig table holds the rows whose MenuID equals the
        ' given key, or no rows if none match. The key is bound as a parameter, and the query runs
        ' on the supplied transaction.
        Try

            'Put together a query to select all of the fields for a given MenuIDKey
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"
            Dim com As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using com
                com.Parameters.AddWithValue("@MenuID", guidMenuID)
                Dim dap As New SqlClient.SqlDataAdapter(com)
                Using dap
                    Dim dszNew As New clsDszMenuTabConfig()
                    dap.Fill(dszNew, "zMenuTabConfig")
                    Return dszNew
                End Using
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Function

    '****************************
    ' GetRecord
    '****************************
    Public Shared Function GetRecord( _
                ByVal scConnection As System.Data.SqlClient.SqlConnection, _
                ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
                ByVal guidMenuID As System.Guid _
            ) As clsDszMenuTabConfig

        ' Same query, transaction use and result as GetDataSet; only the error message differs.
        Try

            'Put together a query to select all of the fields for a given MenuIDKey
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"
            Dim com As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            Using com
                com.Parameters.AddWithValue("@MenuID", guidMenuID)
                Dim dap As New System.Data.SqlClient.SqlDataAdapter(com)
                Using dap
                    Dim dszNew As New clsDszMenuTabConfig()
                    dap.Fill(dszNew, "zMenuTabConfig")
                    Return dszNew
                End Using
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetRecord: Error retrieving data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Function

    '****************************
    ' GetRecord
    '****************************
    Public Shared Function GetRecord( _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDszMenuTabConfig
        ' Every parameter becomes an equality term whatever its value type, so unlike
        ' GetRecordLike a string is matched exactly: @MenuConfigID = 3 gives WHERE [MenuConfigID]
        ' = @MenuConfigID. With no parameters the whole table is returned, in no set order.
        Try

            Dim strFields As New List(Of String)
            Dim spParam As SqlParameter
            Dim strSQL As String
            Dim com As SqlClient.SqlCommand
            Dim dap As SqlClient.SqlDataAdapter

            strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            If strFields.Count > 0 Then
                strSQL &= " WHERE " & Join(strFields.ToArray, " AND ")
            End If

            com = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

            Using com
                com.Parameters.AddRange(aspParams)
                dap = New SqlClient.SqlDataAdapter(com)
                Using dap
                    Dim dszNew As New clsDszMenuTabConfig()
                    dap.Fill(dszNew, "zMenuTabConfig")
                    Return dszNew
                End Using
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetRecord: Error retrieving data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Function

    '****************************
    ' GetRecordLike
    '****************************
    Public Shared Function GetRecordLike( _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDszMenuTabConfig

        ' Builds the WHERE clause the same way as GetDataSetLikeSort, with LIKE for string values
        ' and = for all others, but adds no ORDER BY, so rows come back in whatever order the
        ' server returns them.
        Try

            Dim strFields As New List(Of String)
            Dim spParam As SqlParameter
            Dim strSQL As String
            Dim com As SqlClient.SqlCommand
            Dim dap As SqlClient.SqlDataAdapter

            strSQL = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuTabConfig]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            If strFields.Count > 0 Then
                strSQL &= " WHERE " & Join(strFields.ToArray, " AND ")
            End If

            com = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

            Using com
                com.Parameters.AddRange(aspParams)
                dap = New SqlClient.SqlDataAdapter(com)
                Using dap
                    Dim dszNew As New clsDszMenuTabConfig()
                    dap.Fill(dszNew, "zMenuTabConfig")
                    Return dszNew
                End Using
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetRecord: Error retrieving data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Function

    '****************************
    ' Delete
    '****************************
    Public Shared Sub Delete( _
                ByVal guidMenuID As System.Guid _
            )
        ' Opens its own connection from g_strConnectionString, so the delete stands on its own and
        ' cannot join a caller's transaction. A MenuID with no matching row deletes nothing and
        ' raises no error, because the affected-row count from ExecuteNonQuery is discarded.
        Try

            'Put together a query to delete a record for a given MenuIDKey
            Dim strSQL As String = "DELETE FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlClient.SqlCommand(strSQL, scConnection)
                    com.Parameters.AddWithValue("@MenuID", guidMenuID)
                    com.ExecuteNonQuery()
                End Using
                ' When ExecuteNonQuery throws, this line is skipped, but the Using block's Dispose
                ' still closes the connection.
                scConnection.Close()
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Delete: Error deleting data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Sub

    '****************************
    ' Delete
    '****************************
    Public Shared Sub Delete( _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal guidMenuID As System.Guid _
            )
        ' Runs on the caller's connection without a transaction, so the connection must already be
        ' open. If a local transaction is pending on that connection, ADO.NET refuses the command;
        ' the overload that takes stTransaction covers that case.
        Try

            'Put together a query to delete a record for a given MenuIDKey
            Dim strSQL As String = "DELETE FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"
            Using com As New SqlClient.SqlCommand(strSQL, scConnection)
                com.Parameters.AddWithValue("@MenuID", guidMenuID)
                com.ExecuteNonQuery()
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Delete: Error deleting data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Sub

    '****************************
    ' Delete
    '****************************
    Public Shared Sub Delete( _
                ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal guidMenuID As System.Guid _
            )
        ' The delete joins stTransaction and is kept or undone when the caller commits or rolls
        ' back; the transaction must belong to scConnection.
        Try

            'Put together a query to delete a record for a given MenuIDKey
            Dim strSQL As String = "DELETE FROM [zMenuTabConfig] WHERE [MenuID] = @MenuID"
            Using com As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                com.Parameters.AddWithValue("@MenuID", guidMenuID)
                com.ExecuteNonQuery()
            End Using

        Catch eOdd As System.Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.Delete: Error deleting data from table """ & "zMenuTabConfig" & """: " & excError.Message, excError)
        End Try

    End Sub

#End Region

#End Region

End Class
