' Loads rows from the Users table with parameterised SELECT statements and returns them as a
' clsDsUsers dataset, a clsDtUsers table or a single clsDrUsers row. The methods before the DAL
' region open and dispose their own connection from g_strConnectionString. The DAL methods run on
' a connection the caller supplies. The filter methods build their WHERE clause from the caller's
' SqlParameter objects: each parameter's name, without the '@', becomes the column it tests, and
' the conditions are joined with AND. The Sort variants append an ORDER BY clause after checking
' it with ValidateOrderBy. Errors are rethrown as ApplicationException, except
' ThreadAbortException.
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDBUsers

#Region "Methods"

    ' ------------------------------------------------------------------------------------------------
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' ------------------------------------------------------------------------------------------------

        If strOrderBy IsNot Nothing Then
            ' Each character of the sort expression is checked on its own. A Nothing expression
            ' skips the loop and is returned as is, and an empty string passes with no iterations.
            For Each chChar As Char In strOrderBy
                ' The allowed set is letters, digits, whitespace and the five symbols in the
                ' literal, because IndexOf returns -1 for any other character. So "LastName DESC,
                ' [FirstName]" passes, while "LastName;" or "LastName'" throws at the first
                ' character outside the set.
                If Not (Char.IsLetterOrDigit(chChar) OrElse Char.IsWhiteSpace(chChar) OrElse "[]_,.".IndexOf(chChar) >= 0) Then
                    ' The message carries the whole expression, not just the rejected character,
                    ' so the caller can see what was passed.
                    Throw (New ApplicationException("Invalid sort expression: " & strOrderBy))
                End If
            Next
        End If

        ' The expression comes back unchanged so callers can concatenate the result straight after
        ' "ORDER BY ".
        Return strOrderBy
    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' Collects one condition per parameter; the conditions are joined only after the loop,
            ' so the WHERE keyword is added only when at least one exists.
            Dim strParamMerge As New List(Of String)
            Dim strSelect As String
            ' The column list is fixed, so the filled Users table always has these ten columns, in
            ' this order, whatever filter is used.
            strSelect = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], " & _
                        "[IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            For Each spParam As SqlParameter In aspParams
                ' The column name is taken from the parameter name, so each parameter must be
                ' named after a Users column with a leading '@'. A name without one throws here,
                ' before any connection is opened.
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                        spParam.ParameterName))
                ' A String value produces a LIKE test, so wildcards in the value take effect:
                ' @LastName = "Sm%" gives "[LastName] LIKE @LastName" and matches names starting
                ' with Sm. Any other value, including Nothing, takes the equality branch; for
                ' example, @IsActive = True gives "[IsActive] = @IsActive".
                If TypeOf (spParam.Value) Is String Then
                    ' Trim("@"c) removes '@' from both ends of the name to form the bracketed
                    ' column; the untrimmed name stays as the placeholder that the attached
                    ' parameter fills.
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With the two parameters above, the clause reads " WHERE [LastName] LIKE @LastName
            ' AND [IsActive] = @IsActive". With no parameters, no WHERE is added and every row of
            ' Users is loaded.
            If strParamMerge.Count > 0 Then strSelect &= " WHERE " & Join(strParamMerge.ToArray, " AND ")

            ' Each call opens its own connection from the shared g_strConnectionString and
            ' disposes it when the Using ends, so nothing is held open between calls.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    ' The caller's SqlParameter objects are attached as they are and supply the
                    ' values for the placeholders built above. A SqlParameter that already belongs
                    ' to another command's collection can't be added again, so each call needs
                    ' fresh parameter objects.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Assigning to the function name sets the return value. The dataset stays
                        ' referenced after the adapter is disposed, so it is returned filled.
                        GetDataSetLike = New clsDsUsers
                        ' Rows go into the dataset table named "Users". When nothing matches, that
                        ' table is left empty and the method still returns the dataset rather than
                        ' Nothing.
                        sdaAdapter.Fill(GetDataSetLike, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' A thread abort is passed on as it is instead of being wrapped like a data error.
            Throw

        Catch Ex As Exception
            ' Any other failure, including the '@' check and SQL errors, becomes an
            ' ApplicationException that keeps the original as InnerException and appends its
            ' message.
            Throw (New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' The filter is built as in GetDataSetLike: LIKE for string values, equality for
            ' everything else, joined with AND.
            Dim strParamMerge As New List(Of String)
            Dim strSelect As String
            strSelect = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], " & _
                        "[IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                        spParam.ParameterName))
                If TypeOf (spParam.Value) Is String Then
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strParamMerge.Count > 0 Then strSelect &= " WHERE " & Join(strParamMerge.ToArray, " AND ")
            ' ORDER BY is appended after the optional WHERE, so a column list must be supplied.
            ' The list is concatenated into the SQL rather than sent as a parameter, which is why
            ' it goes through ValidateOrderBy. For example, "LastName, FirstName" with no
            ' parameters gives "... FROM [Users] ORDER BY LastName, FirstName".
            strSelect &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Both the '@' checks and the sort check have finished before this point, so rejected
            ' input throws without a connection being opened.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New clsDsUsers
                        sdaAdapter.Fill(GetDataSetLikeSort, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataSet(ByVal guidUserID As Guid) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' The only filter is a fixed @UserID placeholder, so no column name is taken from the
            ' caller here.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    ' AddWithValue takes the SQL type from the Guid value, so the comparison runs
                    ' against UserID as a uniqueidentifier.
                    scCommand.Parameters.AddWithValue("@UserID", guidUserID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The dataset holds the rows whose UserID equals the Guid; an unknown ID
                        ' gives an empty Users table, not an exception.
                        GetDataSet = New clsDsUsers
                        sdaAdapter.Fill(GetDataSet, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidUserID As Guid) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' The sort expression is checked while the string is built, so an invalid one throws
            ' before the connection opens. The order only matters if more than one row carries the
            ' same UserID.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@UserID", guidUserID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New clsDsUsers
                        sdaAdapter.Fill(GetDataSetSort, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataSet: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetRecord(ByVal guidUserID As Guid) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' Same query, parameter and result shape as GetDataSet(Guid); only the method name in
            ' the error text differs.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    scCommand.Parameters.AddWithValue("@UserID", guidUserID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New clsDsUsers
                        sdaAdapter.Fill(GetRecord, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            Dim strParamMerge As New List(Of String)
            Dim strSelect As String
            strSelect = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], " & _
                        "[IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                        spParam.ParameterName))
                ' Unlike the Like variants, every parameter here becomes an equality test whatever
                ' its type. A String such as "Sm%" therefore matches only a column value equal to
                ' it, and the '%' is compared as a plain character.
                strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters, the WHERE is left out and the whole table is loaded into the
            ' dataset.
            If strParamMerge.Count > 0 Then strSelect &= " WHERE " & Join(strParamMerge.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New clsDsUsers
                        sdaAdapter.Fill(GetRecord, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            Dim strParamMerge As New List(Of String)
            Dim strSelect As String
            strSelect = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], " & _
                        "[IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                        spParam.ParameterName))
                ' The LIKE/equality choice is the same as in GetDataSetLike, so the two methods
                ' build identical SQL and differ only in the wording of their error message.
                If TypeOf (spParam.Value) Is String Then
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strParamMerge.Count > 0 Then strSelect &= " WHERE " & Join(strParamMerge.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSelect, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecordLike = New clsDsUsers
                        sdaAdapter.Fill(GetRecordLike, "Users")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetRecord: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

    End Function

#Region "DAL Methods"

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrUsers
        ' ------------------------------------------------------------------------------------------------

        Dim drReturn As clsDrUsers = Nothing

        Try
            ' No filter: the whole table is read on the caller's connection. The connection isn't
            ' opened here; SqlDataAdapter.Fill opens a closed connection for the fill and closes
            ' it again, and leaves an already open one open.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtUsers
                        sdaAdapter.Fill(dtTable)
                        ' Only the first row is kept. With no ORDER BY, the server decides which
                        ' row comes first, and an empty table leaves drReturn as Nothing.
                        If dtTable.Rows.Count > 0 Then drReturn = dtTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

        ' drReturn is declared before the Try so it can be returned after it; callers get either
        ' one row or Nothing.
        Return drReturn
    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrUsers
        ' ------------------------------------------------------------------------------------------------

        Dim drReturn As clsDrUsers = Nothing

        Try
            Dim strParamMerge As New List(Of String)
            Dim strSelect As String
            strSelect = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], " & _
                        "[IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                        spParam.ParameterName))
                ' Equality is used for every parameter, as in GetRecord(ParamArray). If several
                ' rows match, only the first one returned by the server is kept.
                strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If strParamMerge.Count > 0 Then strSelect &= " WHERE " & Join(strParamMerge.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The command runs on the caller's connection, so the caller owns its lifetime;
                ' nothing here closes or disposes it.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtUsers
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then drReturn = dtTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

        Return drReturn
    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrUsers
        ' ------------------------------------------------------------------------------------------------

        Dim drReturn As clsDrUsers = Nothing

        Try
            Dim strParamMerge As New List(Of String)
            Dim strSelect As String
            strSelect = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], " & _
                        "[IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                        spParam.ParameterName))
                ' Strings become LIKE patterns, so a pattern that matches several users still
                ' yields a single row; callers needing all matches should use a dataset or table
                ' method instead.
                If TypeOf (spParam.Value) Is String Then
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParamMerge.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strParamMerge.Count > 0 Then strSelect &= " WHERE " & Join(strParamMerge.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSelect, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtUsers
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then drReturn = dtTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

        Return drReturn
    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidUserID As Guid) As clsDrUsers
        ' ------------------------------------------------------------------------------------------------

        Dim drReturn As clsDrUsers = Nothing

        Try
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] WHERE [UserID] = @UserID"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The Guid is bound to the fixed @UserID placeholder, as in GetDataSet(Guid), but
                ' the query runs on the caller's connection.
                scCommand.Parameters.AddWithValue("@UserID", guidUserID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtUsers
                        sdaAdapter.Fill(dtTable)
                        ' An unknown UserID leaves no rows, so the method returns Nothing and
                        ' callers must check for it before reading fields.
                        If dtTable.Rows.Count > 0 Then drReturn = dtTable.Rows(0)
                    End Using
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataRow: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

        Return drReturn
    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' Loads every Users row on the caller's connection with no filter and no ORDER BY, so
            ' the row order is whatever the server returns.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users]"

            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The result is a standalone clsDtUsers table rather than a dataset, unlike
                    ' the methods that open their own connection.
                    GetDataTable = New clsDtUsers
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

        ' Reached only when the fill succeeded; any failure in the Try has already thrown from the
        ' Catch, so a partly built table is never returned.
        Return GetDataTable
    End Function

    ' ------------------------------------------------------------------------------------------------
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtUsers
        ' ------------------------------------------------------------------------------------------------

        Try
            ' The ORDER BY follows FROM directly, since this overload has no filter; the
            ' expression is checked by ValidateOrderBy before the command is created.
            Dim strSelect As String = "SELECT [UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate], [ModifiedDate] FROM [Users] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDtUsers
                    ' Fill keeps the row order given by the ORDER BY, so the table's Rows
                    ' collection is already sorted when it is returned.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw (New ApplicationException("clsDBUsers.GetDataTable: Error retrieving data from table ""Users"": " & Ex.Message, Ex))

        End Try

        Return GetDataTableSort
    End Function

#End Region

#End Region

End Class
