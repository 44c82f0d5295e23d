Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileTesting

    ' Columns of table "PileTesting" that may be used for sorting
    Private Shared ReadOnly astrPileTestingSortColumns() As String = {"PileTestingID", "PileNumber", "PileTestingType", "PileTestingTypeName", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}

    ''' <summary>
    ''' Rebuilds an ORDER BY list from known columns of table "PileTesting" with an optional ASC or DESC per column.
    ''' </summary>
    Private Shared Function BuildPileTestingOrderBy(ByVal strOrderBy As String) As String
        ' A null sort expression is rejected here. Every caller appends " ORDER BY " before this
        ' result, so an empty list would produce invalid SQL. An empty string is also rejected, by
        ' the part count check below.
        If strOrderBy Is Nothing Then Throw New ApplicationException("Sort expression missing.")
        Dim alTerms As New List(Of String)
        ' Each comma-separated term is checked on its own. For example, "zone desc,
        ' PileTesting.PileNumber" becomes "[Zone] DESC, [PileNumber]".
        For Each strItem As String In strOrderBy.Split(","c)
            ' Spaces, tabs and line breaks all separate the column from the direction. Empty
            ' entries are dropped, so "Zone    DESC" or a term split across lines still gives
            ' exactly two parts.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus one direction word. An empty term,
            ' such as one left by a trailing comma in "Zone,", rejects the whole expression, as
            ' does a third word.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            Dim strColumn As String = astrParts(0)
            ' Only the text after the last dot is treated as the column. Everything before it must
            ' name this table.
            Dim intDot As Integer = strColumn.LastIndexOf("."c)
            If intDot >= 0 Then
                ' Brackets are trimmed from the qualifier, so "[PileTesting].Zone" and
                ' "PileTesting.Zone" are accepted the same way.
                Dim strTable As String = strColumn.Substring(0, intDot).Trim("["c, "]"c)
                ' The qualifier is compared ignoring case. A schema-qualified name like
                ' "dbo.PileTesting.Zone" leaves "dbo.PileTesting" as the qualifier and is
                ' rejected.
                If Not String.Equals(strTable, "PileTesting", StringComparison.OrdinalIgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                strColumn = strColumn.Substring(intDot + 1)
            End If
            ' The length must be over 2, so "[]" is not reduced to an empty name. Only a name
            ' bracketed at both ends is unwrapped. "[Zone" keeps its bracket and then fails the
            ' lookup below.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
            ' The column is matched against the allowed list ignoring case, so "zone" matches
            ' "Zone". A name not in the list never reaches the SQL text.
            Dim strMatch As String = Array.Find(astrPileTestingSortColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The message carries the full expression, not just the failing term, so the caller
            ' can see what was passed.
            If strMatch Is Nothing Then Throw New ApplicationException("Invalid sort column: " & strOrderBy)
            ' The bracketed name is taken from the list entry rather than the caller's text, so
            ' the emitted spelling is always the listed one.
            Dim strTerm As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' The direction is uppercased without regard to the current culture, so "desc",
                ' "Desc" and "DESC" all give "DESC".
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                ' Only ASC and DESC are allowed. The direction is written into the SQL only after
                ' matching one of these two.
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then Throw New ApplicationException("Invalid sort direction: " & strOrderBy)
                ' A term with no direction is emitted without one, and the server then sorts that
                ' column ascending.
                strTerm &= " " & strDirection
            End If
            alTerms.Add(strTerm)
        Next
        ' Terms keep the order they were given in, so the first term is the primary sort key and
        ' later ones only break ties.
        Return Join(alTerms.ToArray, ", ")
    End Function

    ''' <summary>
    ''' Builds and returns a clsDsPileTesting with the current values from table "PileTesting".
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As clsDsPileTesting

        ' Each parameter named "@Name" becomes "[Name] = @Name", and all conditions are joined
        ' with AND. Parameter names must therefore match column names exactly, apart from the
        ' leading "@". With no parameters, the whole table is returned. No transaction is given to
        ' the command, so ADO.NET refuses to run it on a connection with a pending local
        ' transaction. Fill opens a closed connection and closes it again, but leaves an already
        ' open one open. Rows go into the dataset table named "PileTesting". The
        ' ThreadAbortException catch must stay ahead of the general one, otherwise the abort would
        ' be wrapped like any other error.
        Try

            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Build a PileTesting object
                    Dim dsData As New clsDsPileTesting

                    ' Attempt to fill the dataset through the data adapter
                    sdaAdapter.Fill(dsData, "PileTesting")

                    ' Return the built up dataset
                    Return dsData

                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Builds and returns a clsDsPileTesting with the current values from table "PileTesting".
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                         ByVal ParamArray aspParams() As SqlParameter) As clsDsPileTesting

        ' A parameter whose Value is a String is compared with LIKE, so the caller supplies any
        ' wildcards. For example, "@PileNumber" = "P1%" matches "P10" and "P1A", while a value
        ' with no wildcards behaves like equality. The choice depends on the runtime type of
        ' Value, not on the parameter's DbType. Any other value type uses "=". As in GetRecord,
        ' the command gets no transaction, and the abort catch must stay first.
        Try

            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                ' based on type
                If TypeOf spParam.Value Is String Then
                    ' String fields use a LIKE comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' and all others require a direct = comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Build a PileTesting object
                    Dim dsData As New clsDsPileTesting

                    ' Attempt to fill the dataset through the data adapter
                    sdaAdapter.Fill(dsData, "PileTesting")

                    ' Return the built up dataset
                    Return dsData

                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDrPileTesting of the first record of table "PileTesting"; returns Nothing when no record is found.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As clsDrPileTesting

        ' Set a default return value
        GetDataRow = Nothing

        ' The SELECT has no ORDER BY, so the query does not define which row counts as first. The
        ' whole table is read to take one row. The transaction may be Nothing only when the
        ' connection has no pending local transaction. The function returns Nothing when the table
        ' is empty.
        Try

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Using dtData As New clsDtPileTesting

                        ' Attempt to fill the datatable through the data adapter
                        sdaAdapter.Fill(dtData)

                        ' If rows were returned
                        If dtData.Rows.Count > 0 Then
                            ' Return the first row object
                            Return dtData.Rows(0)

                        End If
                    End Using
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDrPileTesting of the first matching record of table "PileTesting"; returns Nothing when no record is found.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDrPileTesting

        ' Set a default return value
        GetDataRow = Nothing

        ' The filter is built from parameter names as in GetRecord, with every condition an exact
        ' "=" joined by AND. With several matching rows, the one returned is whichever the server
        ' sends first, since there is no ORDER BY. With no parameters, this behaves like the
        ' unfiltered GetDataRow.
        Try
            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Using dtData As New clsDtPileTesting

                        ' Attempt to fill the datatable through the data adapter
                        sdaAdapter.Fill(dtData)

                        ' If rows were returned
                        If dtData.Rows.Count > 0 Then
                            ' Return the first row object
                            Return dtData.Rows(0)

                        End If
                    End Using
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDrPileTesting of the first matching record of table "PileTesting"; returns Nothing when no record is found.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDrPileTesting

        ' Set a default return value
        GetDataRowLike = Nothing

        ' String-valued parameters use LIKE and others use "=", as in GetRecordLike. Only the
        ' first matching row is returned, and which one comes first is not fixed because there is
        ' no ORDER BY. The function returns Nothing when nothing matches.
        Try
            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                ' based on type
                If TypeOf spParam.Value Is String Then
                    ' String fields use a LIKE comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' and all others require a direct = comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Using dtData As New clsDtPileTesting

                        ' Attempt to fill the datatable through the data adapter
                        sdaAdapter.Fill(dtData)

                        ' If rows were returned
                        If dtData.Rows.Count > 0 Then
                            ' Return the first row object
                            Return dtData.Rows(0)

                        End If
                    End Using
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDrPileTesting of the record of table "PileTesting" that matches the primary key; returns Nothing when no record is found.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal guidPileTestingID As System.Guid) As clsDrPileTesting

        ' Set a default return value
        GetDataRow = Nothing

        ' The identifier is sent as a parameter typed from the Guid value, and the function
        ' returns Nothing when no row has it. The transaction argument is passed to the command,
        ' so this lookup sees rows written earlier in that transaction.
        Try

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID"

            ' Create a command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the WHERE parameters
                scmCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Using dtData As New clsDtPileTesting

                        ' Attempt to fill the datatable through the data adapter
                        sdaAdapter.Fill(dtData)

                        ' If rows were returned
                        If dtData.Rows.Count > 0 Then
                            ' Return the first row object
                            Return dtData.Rows(0)

                        End If
                    End Using
                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataRow: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDtPileTesting of all records of table "PileTesting".
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction) As clsDtPileTesting

        ' Every row of the table is loaded into memory, in no defined order. The returned table is
        ' not disposed here, so it belongs to the caller. An empty table comes back with no rows
        ' rather than Nothing.
        Try

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Dim dtData As New clsDtPileTesting

                    ' Attempt to fill the datatable through the data adapter
                    sdaAdapter.Fill(dtData)

                    ' Return the built datatable
                    Return dtData

                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDtPileTesting of all records of table "PileTesting", sorted.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction) As clsDtPileTesting

        ' The sort expression is checked while the SQL string is built, before any command exists.
        ' A bad expression therefore never reaches the server. Its ApplicationException is caught
        ' below and wrapped in a second ApplicationException, with the original kept as the inner
        ' exception.
        Try

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] ORDER BY " & BuildPileTestingOrderBy(strOrderBy)

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Dim dtData As New clsDtPileTesting

                    ' Attempt to fill the datatable through the data adapter
                    sdaAdapter.Fill(dtData)

                    ' Return the built datatable
                    Return dtData

                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDtPileTesting of the matching records of table "PileTesting".
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlParameter) As clsDtPileTesting

        ' Conditions are exact "=" comparisons built from the parameter names and joined with AND.
        ' If a parameter's value is DBNull, the comparison is against NULL, which is never true
        ' under ANSI_NULLS, so no row matches on that column. Without parameters, every row is
        ' returned.
        Try
            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Dim dtData As New clsDtPileTesting

                    ' Attempt to fill the datatable through the data adapter
                    sdaAdapter.Fill(dtData)

                    ' Return the built datatable
                    Return dtData

                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDtPileTesting of the matching records of table "PileTesting", sorted.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtPileTesting

        ' This uses the same exact-match filter as GetDataTable and the same validated sort list
        ' as GetDataTableSort. A null or invalid sort expression throws before the database is
        ' contacted, and the catch below wraps that error.
        Try
            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")
            ' ORDER BY has to come after the WHERE clause, so it is appended only once all
            ' conditions have been added.
            strSQL &= " ORDER BY " & BuildPileTestingOrderBy(strOrderBy)

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Dim dtData As New clsDtPileTesting

                    ' Attempt to fill the datatable through the data adapter
                    sdaAdapter.Fill(dtData)

                    ' Return the built datatable
                    Return dtData

                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDtPileTesting of the matching records of table "PileTesting".
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtPileTesting

        ' String values are matched with LIKE, so "%" and "_" in them act as wildcards. Other
        ' values use "=". The conditions are joined with AND, and with no parameters every row is
        ' returned.
        Try
            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                ' based on type
                If TypeOf spParam.Value Is String Then
                    ' String fields use a LIKE comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' and all others require a direct = comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Dim dtData As New clsDtPileTesting

                    ' Attempt to fill the datatable through the data adapter
                    sdaAdapter.Fill(dtData)

                    ' Return the built datatable
                    Return dtData

                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDtPileTesting of the matching records of table "PileTesting", sorted.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlParameter) As clsDtPileTesting

        ' This combines the LIKE filter of GetDataTableLike with the validated sort list. The sort
        ' expression is still required when no filter parameters are given.
        Try
            ' Create a list to hold the name and value lists
            Dim alFields As New List(Of String)

            ' Insert default SELECT statement
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' If criteria were provided
            For Each spParam As SqlParameter In aspParams
                ' Check for "@"
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Add to field list
                ' based on type
                If TypeOf spParam.Value Is String Then
                    ' String fields use a LIKE comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' and all others require a direct = comparison
                    alFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' If any fields were generated, apply them to strSQL here
            If alFields.Count > 0 Then strSQL &= " WHERE " & Join(alFields.ToArray, " AND ")
            ' The sort clause must follow the WHERE clause. An invalid expression stops the query
            ' here, before the command is created.
            strSQL &= " ORDER BY " & BuildPileTestingOrderBy(strOrderBy)

            ' Prep the command object
            Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Prep the adapter
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    ' Create a PileTesting object
                    Dim dtData As New clsDtPileTesting

                    ' Attempt to fill the datatable through the data adapter
                    sdaAdapter.Fill(dtData)

                    ' Return the built datatable
                    Return dtData

                End Using
            End Using

        Catch exError As System.Threading.ThreadAbortException
            ' Rethrow Abort exception without wrapping it
            Throw


        Catch exError As Exception
            ' Throw any errors to the calling module
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & exError.Message, exError)


        End Try

    End Function

End Class
