Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Friend NotInheritable Class clsDBiPiler

#Region "Standard Methods"

#Region "Retrieve"

    ''' <summary>
    ''' Fills a new clsDsiPiler with the iPiler rows that match every parameter; string values match
    ''' with LIKE and others with =. No transaction is passed, so SqlClient rejects the command if
    ''' the connection has a local transaction pending. The parameter objects stay in this command's
    ''' collection after it is disposed, so each call needs fresh SqlParameter instances. The caller
    ''' owns the returned dataset.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler

        Try

            ' create a list of the parameters
            Dim lstrConditions As New List(Of String)

            ' create the sql statement, starting with the select clause
            Dim strSQL As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add where lstrConditions
            For Each sqlParam As SqlClient.SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    ' This throw happens inside the Try, so callers see it wrapped by the catch
                    ' below, with its text after the "Error retrieving data" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                                & sqlParam.ParameterName)
                End If

                ' Add condition.
                If TypeOf sqlParam.Value Is String Then
                    ' The column name comes from the parameter name with '@' trimmed from both
                    ' ends, so each parameter must be named exactly after an iPiler column. For
                    ' example, "@JobName" with the value "North%" becomes "[JobName] LIKE
                    ' @JobName" and matches names starting with North. Wildcards come only from
                    ' the value, so a value without % or _ acts as an exact match.
                    lstrConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " _
                                & sqlParam.ParameterName)
                Else
                    ' Non-string values, DBNull included, compare with =. Under the default
                    ' ANSI_NULLS setting, a DBNull value matches no rows.
                    lstrConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " _
                             & sqlParam.ParameterName)
                End If

            Next sqlParam

            ' If we have criteria
            If lstrConditions.Count > 0 Then
                ' Conditions are joined with AND; with no parameters there is no WHERE clause and
                ' every row is returned.
                strSQL &= " WHERE " & Join(lstrConditions.ToArray(), " AND ")
            End If

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the SqlParameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Fill table with records
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dRecords As New clsDsiPiler
                    ' The table name "iPiler" routes the rows into the dataset's typed iPiler
                    ' table; without it Fill would add a new table named "Table". Fill opens a
                    ' closed connection and closes it again, and leaves an open one open.
                    sdaDataAdapter.Fill(dRecords, "iPiler")
                    Return dRecords

                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           ' ThreadAbortException is caught ahead of the general handler so it propagates as
           ' itself instead of being wrapped in an ApplicationException.
           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetRecord: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

    End Function

#Region "GetDataRow"

    ''' <summary>
    ''' Reads the whole iPiler table and returns its first row, or Nothing when the table is empty.
    ''' With no ORDER BY, the server decides which row comes first.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction) As clsDBiPiler.clsDriPiler

        Dim driPiler As clsDBiPiler.clsDriPiler = Nothing

        Try

            ' Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtiPiler As New clsDBiPiler.clsDtiPiler
                        sdaDataAdapter.Fill(dtiPiler)
                        ' Only the first row is kept; further matches are dropped and nothing
                        ' signals that more than one existed.
                        If dtiPiler.Rows.Count > 0 Then driPiler = dtiPiler.Rows(0)
                    End Using ' dtiPiler
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        ' Nothing here means no row was found, since failures throw instead.
        Return driPiler

    End Function

    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDBiPiler.clsDriPiler

        Dim driPiler As clsDBiPiler.clsDriPiler = Nothing

        Try

            ' Create the list of selection lstrConditions.
            Dim lstrConditions As New List(Of String)

            ' Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add selection lstrConditions to select statement.
            For Each prmParam As SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not prmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                       & prmParam.ParameterName)
                End If

                ' Add condition.
                lstrConditions.Add("[" & prmParam.ParameterName.Trim("@"c) _
                    & "] = " & prmParam.ParameterName)

            Next prmParam

            ' If we have criteria
            If lstrConditions.Count > 0 Then strSelect &= " WHERE " _
                      & Join(lstrConditions.ToArray(), " AND ")

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add the SqlParameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtiPiler As New clsDBiPiler.clsDtiPiler
                        sdaDataAdapter.Fill(dtiPiler)
                        If dtiPiler.Rows.Count > 0 Then driPiler = dtiPiler.Rows(0)
                    End Using ' dtiPiler
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return driPiler

    End Function

    ''' <summary>
    ''' Same as the exact-match GetDataRow, but string values compare with LIKE so they can carry %
    ''' or _ wildcards. Failures are reported under the name GetDataRow.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDBiPiler.clsDriPiler

        Dim driPiler As clsDBiPiler.clsDriPiler = Nothing

        Try

            ' Create the list of selection lstrConditions.
            Dim lstrConditions As New List(Of String)

            ' Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add selection lstrConditions to select statement.
            For Each prmParam As SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not prmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                       & prmParam.ParameterName)
                End If

                ' Add condition.
                If TypeOf prmParam.Value Is String Then
                    lstrConditions.Add("[" & prmParam.ParameterName.Trim("@"c) & "] LIKE " _
                        & prmParam.ParameterName)
                Else
                    lstrConditions.Add("[" & prmParam.ParameterName.Trim("@"c) _
                        & "] = " & prmParam.ParameterName)
                End If

            Next prmParam

            ' If we have criteria
            If lstrConditions.Count > 0 Then strSelect &= " WHERE " _
                      & Join(lstrConditions.ToArray(), " AND ")

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add the SqlParameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtiPiler As New clsDBiPiler.clsDtiPiler
                        sdaDataAdapter.Fill(dtiPiler)
                        If dtiPiler.Rows.Count > 0 Then driPiler = dtiPiler.Rows(0)
                    End Using ' dtiPiler
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return driPiler

    End Function

    ''' <summary>
    ''' Looks up one row by its iPilerID key and returns Nothing when no row has that ID.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal guidiPilerID As Guid) As clsDBiPiler.clsDriPiler

        Dim driPiler As clsDBiPiler.clsDriPiler = Nothing

        Try

            ' Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]" _
                & " WHERE [iPilerID] = @iPilerID"

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtiPiler As New clsDBiPiler.clsDtiPiler
                        sdaDataAdapter.Fill(dtiPiler)
                        If dtiPiler.Rows.Count > 0 Then driPiler = dtiPiler.Rows(0)
                    End Using ' dtiPiler
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataRow: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return driPiler

    End Function

#End Region ' GetDataRow

#Region "GetDataTable"

    ''' <summary>
    ''' Returns every iPiler row in a new table owned by the caller; when there are no rows it
    ''' returns an empty table, not Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction) As clsDBiPiler.clsDtiPiler

        Dim dtiPiler As clsDBiPiler.clsDtiPiler

        Try

            '  Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtiPiler = New clsDBiPiler.clsDtiPiler
                    sdaDataAdapter.Fill(dtiPiler)
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return dtiPiler

    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy. The sort text goes into the SQL as written rather
    ''' than as a parameter, which is why it is checked against a pattern first.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction) As clsDBiPiler.clsDtiPiler

        Dim dtiPiler As clsDBiPiler.clsDtiPiler

        Try

            ' Only column names, brackets, commas and sort keywords are allowed in the sort clause.
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
                ' The pattern allows only a comma-separated list of plain, bracketed or dotted
                ' column names, each with an optional ASC or DESC.
                ' "[PileNumber] DESC, [JobNumber]" passes, while any quote, semicolon or
                ' dash fails. Nothing skips the check and an empty string passes it, and both
                ' leave the rows unsorted.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            '  Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtiPiler = New clsDBiPiler.clsDtiPiler
                    sdaDataAdapter.Fill(dtiPiler)
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return dtiPiler

    End Function

    ''' <summary>
    ''' Exact-match filter over the whole table; each parameter name, once '@' is trimmed, must
    ''' equal an iPiler column. No parameters returns all rows.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDBiPiler.clsDtiPiler

        Dim dtiPiler As clsDBiPiler.clsDtiPiler

        Try

            ' Create the list of selection lstrConditions.
            Dim lstrConditions As New List(Of String)

            '  Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add selection lstrConditions to select statement.
            For Each aparam As SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not aparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                       & aparam.ParameterName)
                End If

                ' Add condition.
                lstrConditions.Add("[" & aparam.ParameterName.Trim("@"c) _
                  & "] = " & aparam.ParameterName)
            Next aparam

            ' If we have criteria
            If lstrConditions.Count > 0 Then
                strSelect &= " WHERE " _
                          & Join(lstrConditions.ToArray(), " AND ")
            End If

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtiPiler = New clsDBiPiler.clsDtiPiler
                    sdaDataAdapter.Fill(dtiPiler)
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return dtiPiler

    End Function

    ''' <summary>
    ''' Exact-match filter plus sort. The WHERE clause must be appended before ORDER BY. The sort
    ''' check runs before anything is sent to the server, so its place among the string steps does
    ''' not matter.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                           ByVal scConnection As SqlConnection, _
                                           ByVal stTransaction As SqlTransaction, _
                                           ByVal ParamArray aspParams() As SqlParameter) As clsDBiPiler.clsDtiPiler

        Dim dtiPiler As clsDBiPiler.clsDtiPiler

        Try

            ' Create the list of selection lstrConditions.
            Dim lstrConditions As New List(Of String)

            '  Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add selection lstrConditions to select statement.
            For Each aparam As SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not aparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                       & aparam.ParameterName)
                End If

                ' Add condition.
                lstrConditions.Add("[" & aparam.ParameterName.Trim("@"c) _
                  & "] = " & aparam.ParameterName)
            Next aparam

            ' If we have criteria
            If lstrConditions.Count > 0 Then
                strSelect &= " WHERE " & Join(lstrConditions.ToArray(), " AND ")
            End If

            ' Only column names, brackets, commas and sort keywords are allowed in the sort clause.
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' strOrderBy was checked just above and goes into the SQL text as written, not as a
            ' parameter.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtiPiler = New clsDBiPiler.clsDtiPiler
                    sdaDataAdapter.Fill(dtiPiler)
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return dtiPiler

    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetDataTable, but string values compare with LIKE,
    ''' while non-strings still use =.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDBiPiler.clsDtiPiler

        Dim dtiPiler As clsDBiPiler.clsDtiPiler

        Try

            ' Create the list of selection lstrConditions.
            Dim lstrConditions As New List(Of String)

            '  Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add selection lstrConditions to select statement.
            For Each aparam As SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not aparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                       & aparam.ParameterName)
                End If

                ' Add condition.
                If TypeOf aparam.Value Is String Then
                    lstrConditions.Add("[" & aparam.ParameterName.Trim("@"c) & "] LIKE " _
                        & aparam.ParameterName)
                Else
                    lstrConditions.Add("[" & aparam.ParameterName.Trim("@"c) _
                  & "] = " & aparam.ParameterName)
                End If

            Next aparam

            ' If we have criteria
            If lstrConditions.Count > 0 Then

                strSelect &= " WHERE " _
                          & Join(lstrConditions.ToArray(), " AND ")

            End If

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtiPiler = New clsDBiPiler.clsDtiPiler
                    sdaDataAdapter.Fill(dtiPiler)
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return dtiPiler

    End Function

    ''' <summary>
    ''' Pattern filter plus sort: string values use LIKE, and the sort text gets the same pattern
    ''' check as in GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                           ByVal scConnection As SqlConnection, _
                                           ByVal stTransaction As SqlTransaction, _
                                           ByVal ParamArray aspParams() As SqlParameter) As clsDBiPiler.clsDtiPiler

        Dim dtiPiler As clsDBiPiler.clsDtiPiler

        Try

            ' Create the list of selection lstrConditions.
            Dim lstrConditions As New List(Of String)

            '  Create the select statement.
            Dim strSelect As String = "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Add selection lstrConditions to select statement.
            For Each aparam As SqlParameter In aspParams

                ' Check for valid parameter name.
                If Not aparam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                       & aparam.ParameterName)
                End If

                ' Add condition.
                If TypeOf aparam.Value Is String Then
                    lstrConditions.Add("[" & aparam.ParameterName.Trim("@"c) & "] LIKE " _
                        & aparam.ParameterName)
                Else
                    lstrConditions.Add("[" & aparam.ParameterName.Trim("@"c) _
                  & "] = " & aparam.ParameterName)
                End If

            Next aparam

            ' If we have criteria
            If lstrConditions.Count > 0 Then

                strSelect &= " WHERE " & Join(lstrConditions.ToArray(), " AND ")

            End If

            ' Only column names, brackets, commas and sort keywords are allowed in the sort clause.
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

            ' Create the SqlCommand and SqlDataAdapter.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)

                ' Add parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the table adapter and fill the table.
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtiPiler = New clsDBiPiler.clsDtiPiler
                    sdaDataAdapter.Fill(dtiPiler)
                End Using ' sdaDataAdapter

            End Using ' scCommand

        Catch expThread As Threading.ThreadAbortException

           Throw

        Catch expError As Exception

            ' Referenced sub plus the error message.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data from table " _
                & """iPiler"": " & expError.Message, expError)

        End Try

        Return dtiPiler

    End Function

#End Region ' GetDataTable

#End Region ' Retrieve

#End Region ' Standard Methods

End Class
