' Reads rows of the NonConformance table into either the typed table clsDtNonConformance or the
' typed set clsDsNonConformance, using a family of shared query methods that differ only in how
' they filter and whether they sort. Each method starts from the same twenty-column SELECT,
' optionally appends a WHERE clause built from SqlParameter names, and optionally appends an ORDER
' BY clause produced by BuildNonConformanceOrderBy. It then fills the result through a
' SqlDataAdapter on the caller's connection. Sort text is checked against the whitelist
' astrNonConformanceSortColumns before it is concatenated into SQL, while filter values travel
' only as parameters. ThreadAbortException passes through unchanged, and every other failure is
' wrapped in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Friend NotInheritable Class clsDBNonConformance

#Region "Select Methods"

    ''' <summary>
    ''' Whitelist of the column names accepted in sort text. It holds the same twenty columns that
    ''' every SELECT below returns. BuildNonConformanceOrderBy matches against it case-insensitively
    ''' and emits the spelling kept here, so this list and the SELECT lists must be edited together
    ''' when a column is added or renamed.
    ''' </summary>
    Private Shared ReadOnly astrNonConformanceSortColumns() As String = { _
        "NCRID", "LocationID", "PileNumber", "NCRRefPre", "NCRRefSuf", "NCRCategory", "NCRDescription", _
        "NCRPhotoPath", "RemedialType", "RemedialDetails", "RootCause", "PreventativeDetails", "NCRBy", _
        "NCRSignature", "NCRDate", "NCRCloseOutBy", "NCRCloseOutSignature", "NCRCloseOutDate", _
        "CreatedDate", "ModifiedDate"}

    ''' <summary>
    ''' Turns caller sort text into an ORDER BY list containing only whitelisted column names plus
    ''' ASC or DESC, so the result can be concatenated into SQL text. The text is split on commas
    ''' into terms, and each term is split on spaces or tabs into a column and an optional
    ''' direction. For example, " ncrdate desc, [PileNumber] " becomes "[NCRDate] DESC,
    ''' [PileNumber]". Any invalid piece throws ArgumentException instead of being dropped, so the
    ''' output differs from the request only in casing and bracketing.
    ''' </summary>
    Private Shared Function BuildNonConformanceOrderBy(ByVal strOrderBy As String) As String
        ' Nothing, an empty string and whitespace-only text are all rejected, so a sort must
        ' always name at least one column; the methods without Sort in their names cover the
        ' unsorted case.
        If strOrderBy Is Nothing OrElse strOrderBy.Trim().Length = 0 Then
            Throw New System.ArgumentException("Sort order is empty.")
        End If

        Dim lstTerms As New List(Of String)
        ' A trailing or doubled comma, as in "NCRID," or "NCRID,,PileNumber", yields an empty
        ' term, which reaches the length check below with zero parts and throws.
        For Each strTerm As String In strOrderBy.Split(","c)
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, System.StringSplitOptions.RemoveEmptyEntries)
            ' A term with more than two words, such as "NCRDate DESC NULLS", is rejected, so
            ' nothing beyond one column and one direction word can reach the SQL.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New System.ArgumentException("Invalid sort term: " & strTerm)
            End If

            Dim strColumn As String = astrParts(0)
            ' One pair of enclosing brackets is removed, so "[NCRID]" and "NCRID" match alike. The
            ' length test leaves "[]" untouched, so it then fails the lookup as an unknown column.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strMatch As String = Nothing
            ' Linear scan over the twenty names; the matching entry supplies the casing used in
            ' the output, so "pilenumber" is written as [PileNumber].
            For Each strKnown As String In astrNonConformanceSortColumns
                If String.Equals(strKnown, strColumn, System.StringComparison.OrdinalIgnoreCase) Then
                    strMatch = strKnown
                    Exit For
                End If
            Next strKnown
            ' The error message quotes the term as the caller wrote it, brackets included, rather
            ' than the stripped name.
            If strMatch Is Nothing Then
                Throw New System.ArgumentException("Invalid sort column: " & astrParts(0))
            End If

            ' Brackets are added back around the whitelisted name, so the clause is always quoted
            ' the same way however the caller wrote it.
            Dim strClause As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' The direction is compared in upper case, so "desc" and "Desc" are accepted and
                ' emitted as DESC. A term without a direction gets no keyword and falls back to
                ' ascending order.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New System.ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
                strClause &= " " & strDirection
            End If

            lstTerms.Add(strClause)
        Next strTerm

        ' Terms keep the caller's order, which sets sort precedence, and duplicates are passed
        ' through as given.
        Return Join(lstTerms.ToArray(), ", ")
    End Function ' BuildNonConformanceOrderBy

    ''' <summary>
    ''' Returns every row of NonConformance in the requested order. The sort is validated inside the
    ''' Try, so an invalid sort reaches the caller as an ApplicationException wrapping the
    ''' ArgumentException.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) _
                    As clsDtNonConformance
        Try
            strOrderBy = BuildNonConformanceOrderBy(strOrderBy)
            ' Create Instance of Connection and Command Object
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] ORDER BY " & strOrderBy

            ' The command runs on the caller's connection as given. Fill opens a closed connection
            ' and closes it again afterwards, and it leaves an already open connection open.
            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    ' Returning from inside both Using blocks disposes the adapter and command but
                    ' not the filled table, which passes to the caller.
                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            ' A bare Throw keeps the original exception and stack. This Catch must stay ahead of
            ' the general one, or the abort would be wrapped like any other error.
            Throw
        Catch ex As Exception
            ' Every other failure lands here, including SQL errors and the validation exceptions
            ' thrown earlier in the Try, and keeps the original as its inner exception.
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort() as clsDtNonConformance

    ''' <summary>
    ''' Retrieves records from table "NonConformance" based on passed parameters (notably all primary keys).
    ''' </summary>
    ''' <param name="scConnection">Connection object to be used when connecting to data store.</param>
    ''' <param name="aspParams">Defined values for SQL SELECT query.</param>
    ''' <returns>Collection of typed NonConformance objects.</returns>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDtNonConformance
        ' An empty parameter list adds no WHERE clause, so the call returns all rows.
        Try
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            ' Each parameter becomes one equality test on the column named after it, so
            ' "@LocationID" yields "[LocationID] = @LocationID". The tests are joined with AND, so
            ' a row must match every supplied value.
            For Each sp In aspParams

                ' This check throws inside the Try, so the caller receives this
                ' ApplicationException wrapped in a second ApplicationException from the handler
                ' below.
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name, so the column name comes purely
                ' from ParameterName. The parameter's value never enters the SQL text.
                lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            ' The caller's own SqlParameter objects are attached to this command. Their names
            ' match the placeholders built above because both come from the same ParameterName.
            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    ' An empty table, not Nothing, is returned when no row matches.
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Runs the same AND-ed equality filter as the parameter overload of GetDataTable, with the
    ''' validated sort added after it.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDtNonConformance
        Try
            ' Validation runs before any SQL is built, so a bad sort fails before the parameter
            ' names are checked.
            strOrderBy = BuildNonConformanceOrderBy(strOrderBy)
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            For Each sp In aspParams

                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            ' ORDER BY has to follow WHERE in the statement, so this append must stay after the
            ' WHERE step.
            strSQL &= " ORDER BY " & strOrderBy

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort()

    ''' <summary>
    ''' Retrieves records from table "NonConformance" based on passed parameters (notably all primary keys).
    ''' </summary>
    ''' <param name="scConnection">Connection object to be used when connecting to data store.</param>
    ''' <param name="aspParams">Defined values for SQL SELECT query.</param>
    ''' <returns>Collection of typed NonConformance objects.</returns>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDtNonConformance
        ' Same flow as the parameter overload of GetDataTable, except that string values are
        ' matched with LIKE instead of =.
        Try
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            ' The loop builds one test per parameter, joined with AND, and the parameter's runtime
            ' value type chooses the operator for each test.
            For Each sp In aspParams

                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' Only a String value takes the LIKE branch, so partial matches need wildcards in
                ' the value itself: "P1%" finds every PileNumber that starts with P1. Without a
                ' wildcard, LIKE acts as an exact match, except that % and _ in the value still
                ' act as wildcards. Nothing and DBNull.Value are not Strings and take the =
                ' branch.
                If TypeOf (sp.Value) Is String Then
                    lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If

            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableLike
    ''' <summary>
    ''' Combines the LIKE-or-equals filter of GetDataTableLike with the validated sort appended
    ''' after the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDtNonConformance
        Try
            ' An invalid sort throws here, before the parameter loop, and is wrapped by the
            ' handler at the end.
            strOrderBy = BuildNonConformanceOrderBy(strOrderBy)
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            For Each sp In aspParams

                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' The operator depends on the runtime type of Value, not on the declared
                ' SqlDbType, so a string sent to a numeric column still gets LIKE.
                If TypeOf (sp.Value) Is String Then
                    lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If

            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            ' The sort is appended last, whether or not a WHERE clause was added, so the statement
            ' stays valid with zero parameters.
            strSQL &= " ORDER BY " & strOrderBy

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableLikeSort()

    ''' <summary>
    ''' Fetches the rows whose NCRID equals the given GUID. The SQL is fixed text and only the GUID
    ''' varies, so no name checks are needed. No match gives an empty table.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal guidNCRID As System.Guid) _
                    As clsDtNonConformance
        Try
            ' Create Instance of Connection and Command Object
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

            Using sqlCmd As New SqlCommand(strSQL, scConnection)
                With sqlCmd.Parameters
                    ' AddWithValue infers the parameter type from the Guid, so the key is sent as
                    ' a uniqueidentifier value, not as text.
                    .AddWithValue("@NCRID", guidNCRID)
                End With ' sqlCmd.Parameters

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Keyed lookup by NCRID with a validated sort. The sort only matters if the key matches more
    ''' than one row.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal guidNCRID As System.Guid) _
                    As clsDtNonConformance
        Try
            ' Validation happens inside the Try, so an invalid sort surfaces as an
            ' ApplicationException.
            strOrderBy = BuildNonConformanceOrderBy(strOrderBy)
            ' Create Instance of Connection and Command Object
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID ORDER BY " & strOrderBy

            Using sqlCmd As New SqlCommand(strSQL, scConnection)
                With sqlCmd.Parameters
                    .AddWithValue("@NCRID", guidNCRID)
                End With ' sqlCmd.Parameters

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim dt As New clsDbNonConformance.clsDtNonConformance

                    ' Fill Collection
                    sdaAdapter.Fill(dt)

                    Return dt
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Loads the whole table, unfiltered and unsorted, into a new typed set.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) _
                    As clsDsNonConformance
        Try
            ' Create Instance of Connection and Command Object
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Create Instance of Adapter
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    ' Fill with the name "NonConformance" puts the rows into the set's table of
                    ' that name, or creates such a table if the set has none. Typed access
                    ' therefore depends on the set's table carrying exactly that name.
                    Dim ds As New clsDsNonConformance
                    ' Fill Collection
                    sdaAdapter.Fill(ds, "NonConformance")

                    Return ds
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet()

    ''' <summary>
    ''' The set-returning counterpart of the unfiltered GetDataTableSort, with the same validation
    ''' and wrapping of sort errors.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) _
                    As clsDsNonConformance
        Try
            strOrderBy = BuildNonConformanceOrderBy(strOrderBy)
            ' Create Instance of Connection and Command Object
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] ORDER BY " & strOrderBy

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Create Instance of Adapter
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim ds As New clsDsNonConformance 

                    ' Fill Collection
                    sdaAdapter.Fill(ds, "NonConformance")

                    Return ds
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort()

    ''' <summary>
    ''' The set-returning counterpart of the parameter overload of GetDataTable: AND-ed equality
    ''' tests named after each parameter, with no tests and all rows when no parameters are passed.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDsNonConformance
        Try
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            For Each sp In aspParams

                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' The column name is derived from the parameter name, so each parameter must be
                ' named after an existing column of NonConformance; otherwise the database rejects
                ' the query and the error arrives wrapped.
                lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim ds As New clsDsNonConformance 

                    ' Fill Collection
                    sdaAdapter.Fill(ds, "NonConformance")

                    Return ds
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw 
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet(SqlParameter())

    ''' <summary>
    ''' Filtered set with a validated sort. Filtering comes first and the sort is appended after it,
    ''' so the clause order is WHERE, then ORDER BY.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDsNonConformance
        Try
            strOrderBy = BuildNonConformanceOrderBy(strOrderBy)
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            ' Equality only, as in GetDataSet; string values are not switched to LIKE here.
            For Each sp In aspParams

                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    Dim ds As New clsDsNonConformance 

                    ' Fill Collection
                    sdaAdapter.Fill(ds, "NonConformance")

                    Return ds
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort()

    ''' <summary>
    ''' The set-returning counterpart of GetDataTableLike: string values are matched with LIKE and
    ''' other values with =, and all tests are joined with AND.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) _
                    As clsDsNonConformance
        Try
            ' Create Instance of Connection and Command Object
            Dim lstSearchClauses As New List(Of String)

            ' Create the select command
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            'Build the WHERE clause using any parm thats been provided.
            Dim sp As SqlParameter
            For Each sp In aspParams

                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If

                ' As in GetDataTableLike, wildcards must come from the caller's value, and a null
                ' or DBNull value takes the equality branch.
                If TypeOf (sp.Value) Is String Then
                    lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstSearchClauses.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If

            Next sp

            If (lstSearchClauses.Count > 0) Then
                strSQL &= " WHERE " & Join(lstSearchClauses.ToArray(), " AND ")
            End If

            Using sqlCmd As New SqlCommand(strSQL, scConnection)

                ' Add select query parameters 
                sqlCmd.Parameters.AddRange(aspParams)

                ' Create Instance of Adapter and Collection Object
                Using sdaAdapter As New SqlDataAdapter(sqlCmd)
                    ' The new set is filled through the named-table mapping described in
                    ' GetDataSet, so rows land in its table called NonConformance.
                    Dim ds As New clsDsNonConformance 

                    ' Fill Collection
                    sdaAdapter.Fill(ds, "NonConformance")

                    Return ds
                End Using ' sdaAdapter As New SqlClient.SqlDataAdapter(sqlCmd)
            End Using ' sqlCmd As New SqlClient.SqlCommand(strSQL, scConnection)
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetLike

#End Region ' "Select Methods"

End Class
