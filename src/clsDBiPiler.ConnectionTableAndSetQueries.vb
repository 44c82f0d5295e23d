Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBiPiler

#Region " Methods "

#Region "   ValidatedOrderBy"

    ''' <summary>
    ''' Checks that a sort order specification only holds column names, each optionally 
    ''' followed by ASC or DESC, separated by commas.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order specification to check.</param>
    ''' <returns>The unchanged sort order specification.</returns>
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String

        ' A bracketed name may hold letters, digits, underscores and spaces but no closing
        ' bracket, so a part cannot end the name early. A plain name must start with a letter or
        ' underscore and cannot contain spaces.
        Dim strIdentifier As String = "(\[[A-Za-z_][A-Za-z0-9_ ]*\]|[A-Za-z_][A-Za-z0-9_]*)"
        ' Each part is anchored at both ends, so it may hold only a name, an optional single
        ' dotted qualifier and an optional direction. For example, "p.[Pile Number] DESC" and
        ' "JobName" both pass, while a part with a semicolon, parenthesis, quote or function call
        ' fails.
        Dim strPattern As String = "^\s*" & strIdentifier & "(\." & strIdentifier & ")?(\s+(ASC|DESC))?\s*$"

        ' Every comma-separated part is checked on its own. An empty string, or a trailing comma
        ' as in "JobName,", leaves an empty part that matches nothing and throws.
        For Each strPart As String In Split(strOrderBy, ",")
            ' IgnoreCase lets "asc" and "desc" through in lower case; name letters are already
            ' allowed in either case.
            If Not Regex.IsMatch(strPart, strPattern, RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The text is returned as given, spaces included, so callers can concatenate the call
        ' result straight into the ORDER BY clause.
        Return strOrderBy

    End Function

#End Region

#Region "   GetDataTableLikeSort"

    ''' <summary>
    ''' Gets a <see cref="clsDtiPiler">strongly-typed DataTable</see> containing records using 
    ''' specified fields and LIKE search parameters.
    ''' </summary>
    ''' <param name="strOrderBy">Sort order specifications to be applied to the DataTable 
    ''' returned by this function.</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">An array of one or more SqlParameter objects that represent 
    ''' the fields to be used in locating matching records, and the values  to be searched for. 
    ''' Must not be null or empty.</param>
    ''' <returns>An initialized and filled clsDtiPiler object, or nothing</returns>
    ''' <remarks>Records are selected from the iPiler table using a logical "AND" for multiple parameters. 
    ''' String values are matched using the LIKE operator, while all other parameters are matched using 
    ''' the equals "=" operator.<para>Note that this routine implicitly converts any string 
    ''' values for the SqlParameter objects to the LIKE operator.</para></remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtiPiler

        ' Everything below, including the sort order check, runs inside this Try. An invalid sort
        ' order therefore reaches the caller wrapped in the outer ApplicationException, with the
        ' "Invalid sort order" text in its message.
        Try

            Dim strWhereClauseList As New Generic.List(Of String)

            ' The same column list appears in every query in this class. Fill maps result columns
            ' to the typed table by name, so a change here has to be made in every method and
            ' match clsDtiPiler and clsDsiPiler.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Passing no parameters gives an empty array and no WHERE clause. Passing Nothing for
            ' the array makes the For Each fail, and that failure is wrapped like any other error.
            For Each p As SqlClient.SqlParameter In aspParams
                ' The name does double duty: with the "@" removed it becomes the column name, and
                ' as written it is the placeholder. For example, "@JobName" turns into "[JobName]
                ' LIKE @JobName".
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' The runtime type of Value decides the operator, not SqlDbType. A string value
                ' needs its own % or _ wildcards for a partial match; for example, "Bridge%"
                ' matches every job name starting with Bridge. Without wildcards, LIKE compares
                ' the whole value.
                If TypeOf (p.Value) Is String Then
                    ' Trim("@"c) strips every leading and trailing "@", so "@@Comment" also maps
                    ' to [Comment].
                    strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    ' Numbers, dates, Guids and Booleans are compared for equality here. A DBNull
                    ' value also lands in this branch, and under SQL Server's default NULL
                    ' comparison rules it matches no rows.
                    strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' With no conditions the query returns every row in the table, not an empty result.
            If strWhereClauseList.Count > 0 Then
                ' Conditions are joined with AND, so each added parameter can only narrow the
                ' result.
                strSql &= " WHERE " & Join(strWhereClauseList.ToArray, " AND ")
            End If

            ' ORDER BY must follow WHERE in the statement, so it is appended only after the
            ' conditions. The check throws before any command is built or sent.
            strSql &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                ' The caller's SqlParameter objects are added as they are, not copied. A
                ' SqlParameter can belong to only one parameter collection at a time, so after
                ' this call the same instances are tied to this command.
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtiPilerDT As New clsDtiPiler
                    ' Fill opens a closed connection and closes it again afterwards. A connection
                    ' that was already open is left open, so the caller keeps control of its
                    ' state.
                    daAdapter.Fill(dtiPilerDT)
                    Return dtiPilerDT
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that it is not turned into an
            ' ApplicationException by the handler below.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so SQL error numbers and the stack
            ' trace stay available to the caller.
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data " & _
                "from table ""iPiler"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataTable"

    ''' <summary>
    ''' Gets a <see cref="clsDtiPiler">strongly-typed DataTable</see> containing all records for 
    ''' the specified primary key fields.
    ''' </summary>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <param name="guidiPilerID">A Guid object that is equal in value to one or more 
    ''' primary key fields in the table.</param>
    ''' <returns>An initialized and filled <see cref="clsDtiPiler"/> object; otherwise, nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table if the 
    ''' rowid matches one or more specified primary keys.</remarks>
    Public Overloads Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidiPilerID As System.Guid _
            ) As clsDtiPiler

        Try

            ' The id is always sent as a parameter, never placed into the SQL text.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                ' AddWithValue infers the uniqueidentifier type from the Guid value.
                scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtiPilerDT As New clsDtiPiler
                    ' When no row has this id, the table comes back empty rather than as Nothing.
                    daAdapter.Fill(dtiPilerDT)
                    Return dtiPilerDT
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data " & _
                "from table ""iPiler"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataTableSort"

    ''' <summary>
    ''' Gets a <see cref="clsDtiPiler">strongly-typed DataTable</see> containing all records for 
    ''' the specified primary key fields.
    ''' </summary>
    ''' <param name="strOrderBy">Sort order specifications to be applied to the DataTable returned by this function.</param>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <param name="guidiPilerID">A Guid object that is equal in value to one or more 
    ''' primary key fields in the table.</param>
    ''' <returns>An initialized and filled <see cref="clsDtiPiler"/> object; otherwise, nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table if the 
    ''' rowid matches one or more specified primary keys.</remarks>
    Public Overloads Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidiPilerID As System.Guid _
            ) As clsDtiPiler

        Try

            ' The sort order is checked while the statement is built, so the check also happens
            ' inside the Try.
            Dim strSql As String = _
                 "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtiPilerDT As New clsDtiPiler
                    daAdapter.Fill(dtiPilerDT)
                    Return dtiPilerDT
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBiPiler.GetDataTable: Error retrieving data " & _
                "from table ""iPiler"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSet"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing all records 
    ''' of the iPiler table.
    ''' </summary>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <returns>An initialized and filled <see cref="clsDsiPiler"/> object; otherwise, nothing.</returns>
    Public Overloads Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection) As clsDsiPiler

        Try

            ' Without ORDER BY, SQL Server does not guarantee any particular row order.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    ' The table name makes Fill load rows into the dataset's "iPiler" table.
                    ' Without it, the adapter would use a table named "Table" and the typed table
                    ' would stay empty.
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSetSort"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing all records 
    ''' of the iPiler table.
    ''' </summary>
    ''' <param name="strOrderBy">Sort order specifications to be applied to the DataTable in the DataSet
    ''' returned by this function.</param>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <returns>An initialized and filled <see cref="clsDsiPiler"/> object; otherwise, nothing.</returns>
    Public Overloads Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection) As clsDsiPiler

        Try

            ' The sort check runs before the command exists, so an invalid order never reaches the
            ' server.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSet - SQL Injection"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing one or more records for 
    ''' one or more SqlParameter objects using the equals operator.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">An array of one or more SqlParameter objects that represent the 
    ''' fields and values  to be searched for. Must not be null or empty.</param>
    ''' <returns>An initialized and filled clsDsiPiler object, or nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table using a 
    ''' logical "AND" for multiple parameters.</remarks>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler

        Try

            Dim strWhereClauseList As New Generic.List(Of String)

            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            ' Unlike the Like methods, every parameter here is compared with "=", including
            ' strings.
            For Each p As SqlClient.SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' With "=" the characters % and _ in a string value are compared literally, not
                ' treated as wildcards.
                strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next
            ' As in the other search methods, no parameters means no filter and every row is
            ' returned.
            If strWhereClauseList.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClauseList.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                ' The parameter objects become part of this command's collection, as in the other
                ' search methods.
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSetSort - SQL Injection"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing one or more records for 
    ''' one or more SqlParameter objects using the equals operator.
    ''' </summary>
    ''' <param name="strOrderBy">Sort order specifications to be applied to the DataTable in the DataSet
    ''' returned by this function.</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">An array of one or more SqlParameter objects that represent the 
    ''' fields and values  to be searched for. Must not be null or empty.</param>
    ''' <returns>An initialized and filled clsDsiPiler object, or nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table using a 
    ''' logical "AND" for multiple parameters.</remarks>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
       ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler

        Try

            Dim strWhereClauseList As New Generic.List(Of String)

            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            For Each p As SqlClient.SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Equality only; string values are not matched as patterns in this method.
                strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next
            If strWhereClauseList.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClauseList.ToArray, " AND ")
            End If

            ' Sorting is added after all conditions, matching the clause order SQL requires.
            strSql &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSetLike - SQL Injection"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing one or more records for 
    ''' one or more SqlParameter objects using both LIKE and equals operators.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">An array of one or more SqlParameter objects that represent the 
    ''' fields and values  to be searched for. Must not be null or empty.</param>
    ''' <returns>An initialized and filled clsDsiPiler object, or nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table using a 
    ''' logical "AND" for multiple parameters. 
    ''' <para>String values are matched using the LIKE operator; all other parameters are tested 
    ''' for equality using the "=" operator.</para></remarks>
    Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler

        Try

            Dim strWhereClauseList As New Generic.List(Of String)

            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            For Each p As SqlClient.SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Each value picks LIKE or "=" on its own, so one call can mix pattern and exact
                ' matches.
                If TypeOf (p.Value) Is String Then
                    strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next
            If strWhereClauseList.Count > 0 Then
                ' Conditions are combined with AND only; OR searches need separate calls.
                strSql &= " WHERE " & Join(strWhereClauseList.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSetLikeSort - SQL Injection"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing one or more records for 
    ''' one or more SqlParameter objects using both LIKE and equals operators.
    ''' </summary>
    ''' <param name="strOrderBy">Sort order specifications to be applied to the DataTable in the DataSet
    ''' returned by this function.</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">An array of one or more SqlParameter objects that represent the 
    ''' fields and values  to be searched for. Must not be null or empty.</param>
    ''' <returns>An initialized and filled clsDsiPiler object, or nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table using a 
    ''' logical "AND" for multiple parameters. 
    ''' <para>String values are matched using the LIKE operator; all other parameters are tested 
    ''' for equality using the "=" operator.</para></remarks>
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
       ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsiPiler

        Try

            Dim strWhereClauseList As New Generic.List(Of String)

            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            For Each p As SqlClient.SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                If TypeOf (p.Value) Is String Then
                    strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next
            If strWhereClauseList.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClauseList.ToArray, " AND ")
            End If

            ' The ORDER BY text is checked for names and directions only, not for whether the
            ' columns exist. A misspelled column fails at the server and is wrapped below.
            strSql &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSet - Primary Key"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing all records for 
    ''' the specified primary key fields.
    ''' </summary>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <param name="guidiPilerID">A Guid object that is equal in value to one or more 
    ''' primary key fields in the table.</param>
    ''' <returns>An initialized and filled <see cref="clsDsiPiler"/> object; otherwise, nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table if the rowid matches 
    ''' one or more specified primary keys.</remarks>
    Public Overloads Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidiPilerID As System.Guid _
            ) As clsDsiPiler

        Try

            ' The same query as the primary key GetDataTable, loaded into the dataset's "iPiler"
            ' table.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region "   GetDataSetSort - Primary Key"

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing all records for 
    ''' the specified primary key fields.
    ''' </summary>
    ''' <param name="strOrderBy">Sort order specifications to be applied to the DataTable in the DataSet
    ''' returned by this function.</param>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <param name="guidiPilerID">A Guid object that is equal in value to one or more 
    ''' primary key fields in the table.</param>
    ''' <returns>An initialized and filled <see cref="clsDsiPiler"/> object; otherwise, nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table if the rowid matches 
    ''' one or more specified primary keys.</remarks>
    Public Overloads Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidiPilerID As System.Guid _
            ) As clsDsiPiler

        Try

            ' The sort order is checked before the id parameter is added.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBiPiler.GetDataSet: Error retrieving data from table ""iPiler"": " & _
                    ex.Message, ex)
        End Try

    End Function

#End Region

#Region " GetRecord "

    ''' <summary>
    ''' Gets a <see cref="clsDSiPiler">strongly-typed DataSet</see> containing all records for 
    ''' the specified primary key fields.
    ''' </summary>
    ''' <param name="scConnection">An initialized SqlConnection object</param>
    ''' <param name="guidiPilerID">A Guid object that is equal in value to one or more 
    ''' primary key fields in the table.</param>
    ''' <returns>An initialized and filled <see cref="clsDSiPiler"/> object; otherwise, nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table if the 
    ''' rowid matches one or more specified primary keys.</remarks>
    Public Overloads Shared Function GetRecord( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidiPilerID As System.Guid _
            ) As clsDsiPiler

        Try

            ' This runs the same query as the primary key GetDataSet and returns a dataset, not a
            ' single row.
            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler] WHERE [iPilerID] = @iPilerID"

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                scCommand.Parameters.AddWithValue("@iPilerID", guidiPilerID)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    ' The dataset is returned even when no row matches, in which case its "iPiler"
                    ' table is empty.
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBiPiler.GetRecord: Error retrieving data " & _
                "from table ""iPiler"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " GetRecord - SQL Injection "

    ''' <summary>
    ''' Gets a <see cref="clsDsiPiler">strongly-typed DataSet</see> containing one record for 
    ''' one or more SqlParameter objects using the equals operator.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">An array of one or more SqlParameter objects that represent the 
    ''' fields and values  to be searched for. Must not be null or empty.</param>
    ''' <returns>An initialized and filled clsDsiPiler object, or nothing.</returns>
    ''' <remarks>One or more records are selected from the iPiler table using a 
    ''' logical "AND" for multiple parameters.</remarks>
    Public Overloads Shared Function GetRecord( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDsiPiler

        Try

            Dim strWhereClauseList As New Generic.List(Of String)

            Dim strSql As String = _
                "SELECT [iPilerID], [JobNumber], [JobName], [JobPosition], [MachineName], [HammerWeight], [PileNumber], [StartTme], [PilingTime], [Length], [Diameter], [Manufacturer], [BlowXMLData], [Comment], [BlowNro], [PileLevel], [LocCoordsX], [LocCoordsY], [CreatedDate], [ModifiedDate], [IsActive] FROM [iPiler]"

            For Each p As SqlClient.SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Every condition uses "=", and nothing limits the result to one row. Every row
                ' that matches all values is returned.
                strWhereClauseList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            If strWhereClauseList.Count > 0 Then
                ' Called with no parameters, this method returns the whole table.
                strSql &= " WHERE " & Join(strWhereClauseList.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                ' The caller's parameter objects are attached to this command as they are.
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsiPilerDS As New clsDsiPiler
                    daAdapter.Fill(dsiPilerDS, "iPiler")
                    Return dsiPilerDS
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names GetRecord so errors from this method can be told apart from the
            ' GetDataSet methods.
            Throw New ApplicationException("clsDBiPiler.GetRecord: Error retrieving data " & _
                "from table ""iPiler"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

End Class
