Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBmWeldProcedure

    ' Returns the bracketed column name for a "@<column>" parameter. Parameter names are also T-SQL variable names.
    Private Shared Function GetWhereColumn(ByVal strParameterName As String) As String
        ' The name goes into the SQL text twice, as the column and as the variable, so it must
        ' look like a plain T-SQL identifier behind one "@". That means a letter, "_" or "#"
        ' first, then letters, digits, "_", "@", "#" or "$". No space, dot or bracket can pass, so
        ' each WHERE term stays one column and one variable. For example "@WeldProcedureID"
        ' passes, while "@Weld Procedure", "@@x" and "WeldProcedure" are refused.
        If Not Regex.IsMatch(strParameterName, "^@[\p{L}_#][\p{L}\p{Nd}_@#$]*$") Then
            Throw New ApplicationException("Invalid parameter name. Parameter: " & strParameterName)
        End If
        ' Trim removes "@" from both ends, so "@WeldProcedureID" becomes "[WeldProcedureID]". The
        ' check above lets no "]" through, so the brackets need no escaping here.
        Return "[" & strParameterName.Trim("@"c) & "]"
    End Function

    ' Rebuilds a comma separated list of sort columns, each optionally followed by ASC or DESC, with quoted column names.
    Private Shared Function GetOrderByClause(ByVal strOrderBy As String) As String
        Dim lstColumns As New List(Of String)
        ' Every comma splits the list, even one inside brackets, so a name such as "[a,b]" becomes
        ' two items that both fail the match. An empty or blank list, or a trailing comma, gives
        ' an empty item that also fails. A Nothing list throws here.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Each item is either a bracketed name, in which "]]" stands for "]", or a bare
            ' identifier with the same character rules as GetWhereColumn. It may be followed by
            ' ASC or DESC in any case, and whitespace around the parts is allowed. Only groups 1,
            ' 2 and 3 capture; the rest are non-capturing so that the group numbers used below
            ' stay fixed.
            Dim oMatch As Match = Regex.Match(strItem, "^\s*(?:\[((?:[^\]]|\]\])+)\]|([\p{L}_#][\p{L}\p{Nd}_@#$]*))(?:\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase)
            If Not oMatch.Success Then
                ' The message shows the whole list, not just the bad item. One bad item fails the
                ' whole call.
                Throw New ApplicationException("Invalid sort column list: " & strOrderBy)
            End If
            ' Group 1 is set only for the bracketed form. Its "]]" pairs are undone so that both
            ' forms yield the raw name.
            Dim strColumn As String = If(oMatch.Groups(1).Success, oMatch.Groups(1).Value.Replace("]]", "]"), oMatch.Groups(2).Value)
            ' Every "]" is escaped again and the name is wrapped in brackets, so each entry is
            ' exactly one quoted identifier. The direction is uppercased. For example "
            ' weldprocedure desc" gives "[weldprocedure] DESC" and "[a]]b] asc" gives "[a]]b]
            ' ASC". Names are not checked against the table, so an unknown column fails only when
            ' the query runs.
            lstColumns.Add("[" & strColumn.Replace("]", "]]") & "]" & If(oMatch.Groups(3).Success, " " & oMatch.Groups(3).Value.ToUpperInvariant(), ""))
        Next
        ' Items keep their order and repeats are not removed. SQL Server rejects a column named
        ' twice in ORDER BY.
        Return Join(lstColumns.ToArray, ", ")
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTableSort
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable that can be sorted.
    '*
    '*	This method is similar to the following method, but takes a string containing a comma separated list of columns to sort by.
    '*
    '*		GetDataTable(SqlConnection, SqlTransaction)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBmWeldProcedure.clsDtmWeldProcedure
        ' Set up the SQL command that does the actual work of retrieving the data from the database for this dataset.
        Const cstrSelectSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"
        ' The sort list is checked here, before the Try. An invalid list or a Nothing string
        ' therefore reaches the caller as its own exception, not wrapped in the retrieval error
        ' below.
        Dim strSql As String = String.Concat(cstrSelectSQL , " ORDER BY " , GetOrderByClause(strOrderBy))

        ' Fill opens the connection if it is closed and closes it again afterwards; it leaves an
        ' already open connection open. If stTransaction is given it must belong to scConnection.
        ' If the connection has a pending transaction, the command must be enlisted in it or
        ' SqlClient refuses to run it.
        Try

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure As clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' The Using blocks dispose the command and adapter on the way out. The
                    ' returned table is disconnected and keeps its rows. Fill matches result
                    ' columns to the typed table by name, so the SELECT list must keep the typed
                    ' column names.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            ' A thread abort passes through as itself instead of being wrapped by the general
            ' handler below.
            Throw
        Catch caught As Exception
            ' The original exception, for example a SqlException, is kept as InnerException.
            ' Callers that need the server error number must look there.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTable
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable. The rows can be filtered to a subset of the entire set.
    '*
    '*	The "aspParams()" parameter will accept a value such as shown below to filter rows from the table. AND is implied 
    '*	when multiple parameters are supplied.
    '*
    '*		New SqlParameter("@<column>", <value>)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Unlike the unfiltered overloads, the parameter checks run inside this Try. Their
        ' ApplicationException is therefore wrapped again by the handler below, with the original
        ' as InnerException. A Nothing array fails in the loop and is wrapped the same way.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' This gives a specific message for a missing "@"; GetWhereColumn then
                    ' enforces the full name rules.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                ' Terms are joined with AND. For example, parameters "@WeldProcedureID" and
                ' "@WeldProcedure" give " WHERE [WeldProcedureID] = @WeldProcedureID AND
                ' [WeldProcedure] = @WeldProcedure". With no parameters no WHERE is added and
                ' every row comes back. A DBNull value gives "= NULL", which matches no row under
                ' the default ANSI_NULLS setting. Two parameters with the same name declare the
                ' same variable twice, and SQL Server rejects the query.
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure As clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' The caller's parameters now belong to this command's collection and stay
                    ' attached after it is disposed. ADO.NET refuses to add a SqlParameter that
                    ' another collection already holds, so the same parameter objects cannot be
                    ' passed to a second call.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            ' As above, an abort is not wrapped.
            Throw
        Catch caught As Exception
            ' The original is kept as InnerException.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTableSort
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable that can be sorted. The rows can be filtered to a subset of the entire set.
    '*
    '*	This method is similar to the following method, but takes a string containing a comma separated list of columns to sort by.
    '*
    '*		GetDataTable(SqlConnection, SqlTransaction, params SqlParameter() aspParams)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Here both the parameter checks and the sort list check run inside the Try, so their
        ' errors come back wrapped. The overload without parameters checks the list before its Try
        ' instead.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    ' This is the same "@" check as in GetDataTable.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                ' ORDER BY is appended after this because T-SQL requires WHERE to come first.
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Add the ORDER BY clause
            strSql = String.Concat(strSql, " ORDER BY ", GetOrderByClause(strOrderBy))

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure As clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' The parameters now belong to this command's collection, as in GetDataTable.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            ' The original is kept as InnerException.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTableLike
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable. The rows can be filtered to a subset of the entire set.
    '*
    '*	The "aspParams()" parameter will accept a value such as shown below to filter rows from the table without applying the = 
    '*	condition to queries that use strings. AND is implied when multiple parameters are supplied.
    '*
    '*		New SqlParameter("@<column>", <value>)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Parameter errors are wrapped by the handler below, as in GetDataTable.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' If this is a string, use the LIKE keyword so that wildcards can be used and
                ' case-insensitive compares are supported.
                If TypeOf spParameter.Value Is String Then
                    ' Only the .NET type of Value decides the operator. A String gets LIKE;
                    ' anything else, including a SqlString or DBNull, gets "=". Inside a string
                    ' value "%", "_" and "[" act as wildcards, so the caller must escape a literal
                    ' one. For example "A%" matches every value that starts with "A". Whether case
                    ' is ignored follows the column's collation, as it does for "=".
                    lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " LIKE " & spParameter.ParameterName)
                Else
                    ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                    lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
                End If
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                ' Operators can be mixed. For example "@WeldProcedure" = "A%" and a Guid
                ' "@WeldProcedureID" give " WHERE [WeldProcedure] LIKE @WeldProcedure AND
                ' [WeldProcedureID] = @WeldProcedureID".
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure As clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' The parameters now belong to this command's collection and cannot be reused
                    ' in another call.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            ' The original is kept as InnerException.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTableLikeSort
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable that can be sorted. The rows can be filtered to a subset of the entire set.
    '*
    '*	This method is the same as the following method, but takes a string containing a comma separated list of columns to sort by.
    '*
    '*		GetDataTableLike(SqlConnection, SqlTransaction, params SqlParameter() aspParams)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldProcedure.clsDtmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Both the parameter checks and the sort list check run inside this Try, so their errors
        ' come back wrapped.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' If this is a string, use the LIKE keyword so that wildcards can be used and
                ' case-insensitive compares are supported.
                If TypeOf spParameter.Value Is String Then
                    ' The same type rule as GetDataTableLike applies: only a String Value gets
                    ' LIKE, with its wildcards active.
                    lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " LIKE " & spParameter.ParameterName)
                Else
                    ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                    lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
                End If
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                ' ORDER BY is appended after this because WHERE must come first.
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Add the ORDER BY clause
            strSql = String.Concat(strSql, " ORDER BY ", GetOrderByClause(strOrderBy))

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure As clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' The parameters now belong to this command's collection and cannot be reused
                    ' in another call.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataSet
    '*
    '*	Retrieve all table <mWeldProcedure> rows to a DataSet.
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsmWeldProcedure
        ' Set up the SQL command that does the actual work of retrieving the data from the database for this dataset.
        Const cstrSelectSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

        ' Fill opens a closed connection and closes it afterwards, and leaves an open one open.
        Try
            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(cstrSelectSQL, scConnection, stTransaction)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataSet to receive the data.
                    Dim dsmWeldProcedure as clsDsmWeldProcedure = new clsDsmWeldProcedure()

                    ' Fill the DataSet.
                    oDataAdapter.Fill(dsmWeldProcedure, "mWeldProcedure")

                    ' The name given to Fill above must match the typed DataSet's table. Otherwise
                    ' Fill puts the rows in a separate untyped table of that name.
                    Return(dsmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            ' The original is kept as InnerException.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataSetSort
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataSet that can be sorted.
    '*
    '*	This method is similar to the following method, but takes a string containing a comma separated list of columns to sort by.
    '*
    '*		GetDataSet(SqlConnection, SqlTransaction)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsmWeldProcedure
        ' Set up the SQL command that does the actual work of retrieving the data from the database for this dataset.
        Const cstrSelectSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"
        ' The sort list is checked before the Try, so a bad list reaches the caller unwrapped.
        Dim strSql As String = String.Concat(cstrSelectSQL , " ORDER BY " , GetOrderByClause(strOrderBy))

        Try
            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataSet to receive the data.
                    Dim dsmWeldProcedure as clsDsmWeldProcedure = new clsDsmWeldProcedure()

                    ' Fill the DataSet.
                    oDataAdapter.Fill(dsmWeldProcedure, "mWeldProcedure")

                    ' As in GetDataSet, the rows are in the table named "mWeldProcedure".
                    Return(dsmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataSet
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataSet. The rows can be filtered to a subset of the entire set.
    '*
    '*	The "aspParams()" parameter will accept a value such as shown below to filter rows from the table. AND is implied 
    '*	when multiple parameters are supplied.
    '*
    '*		New SqlParameter("@<column>", <value>)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Parameter errors are wrapped by the handler below.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                ' This is the same AND join as GetDataTable; with no parameters every row comes
                ' back.
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataSet to receive the data.
                    Dim dsmWeldProcedure as clsDsmWeldProcedure = new clsDsmWeldProcedure()

                    ' Fill the DataSet.
                    oDataAdapter.Fill(dsmWeldProcedure, "mWeldProcedure")

                    ' The parameters now belong to this command's collection and cannot be reused
                    ' in another call.
                    Return(dsmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataSetSort
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataSet that can be sorted. The rows can be filtered to a subset of the entire set.
    '*
    '*	This method is similar to the following method, but takes a string containing a comma separated list of columns to sort by.
    '*
    '*		GetDataSet(SqlConnection, SqlTransaction, params SqlParameter() aspParams)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Both parameter and sort list errors are wrapped by the handler below.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                ' ORDER BY is appended after this because WHERE must come first.
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Add the ORDER BY clause
            strSql = String.Concat(strSql, " ORDER BY ", GetOrderByClause(strOrderBy))

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataSet to receive the data.
                    Dim dsmWeldProcedure as clsDsmWeldProcedure = new clsDsmWeldProcedure()

                    ' Fill the DataSet.
                    oDataAdapter.Fill(dsmWeldProcedure, "mWeldProcedure")

                    ' The parameters now belong to this command's collection and cannot be reused
                    ' in another call.
                    Return(dsmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataSetLike
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataSet. The rows can be filtered to a subset of the entire set.
    '*
    '*	The "aspParams()" parameter will accept a value such as shown below to filter rows from the table without applying the = 
    '*	condition to queries that use strings. AND is implied when multiple parameters are supplied.
    '*
    '*		New SqlParameter("@<column>", <value>)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim strSql As String                                                                    ' SQL command to execute.
        Dim lstWhere as List(Of String)                                                         ' List used to build the WHERE clause.

        ' Parameter errors are wrapped by the handler below.
        Try
            ' Initialize the list of "column = @column" declarations for the WHERE clause.
            lstWhere = New List(Of String)

            ' Set up the basic SQL command that does the actual work of retrieving the data from the database.
            strSql = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Build the WHERE clause using the colunm name declared in the parameters list.
            For Each spParameter As SqlParameter In aspParams
                ' Validate the parameter passed in.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' If this is a string, use the LIKE keyword so that wildcards can be used and
                ' case-insensitive compares are supported.
                If TypeOf spParameter.Value Is String Then
                    ' Only a String Value gets LIKE, and "%", "_" and "[" in it act as wildcards.
                    lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " LIKE " & spParameter.ParameterName)
                Else
                    ' Add the parameter to the list for the WHERE clause. Remove the leading "@".
                    lstWhere.Add(GetWhereColumn(spParameter.ParameterName) & " = " & spParameter.ParameterName)
                End If
            Next

            ' Append the WHERE clause to the SQL statement.
            If lstWhere.Count > 0 Then
                strSql = String.Concat(strSql, " WHERE ", Join(lstWhere.ToArray, " AND "))
            End If

            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                ' Append the parameters to the command object.
                oCommand.Parameters.AddRange(aspParams)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataSet to receive the data.
                    Dim dsmWeldProcedure as clsDsmWeldProcedure = new clsDsmWeldProcedure()

                    ' Fill the DataSet.
                    oDataAdapter.Fill(dsmWeldProcedure, "mWeldProcedure")

                    ' The parameters now belong to this command's collection and cannot be reused
                    ' in another call.
                    Return(dsmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTable
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable, filtered by the "guidWeldProcedureID" parameter to a single row.
    '*
    '*	This method is similar to the following method, but takes a "guidWeldProcedureID" parameter that will filter the rows 
    '*	retrieved to a single row.
    '*
    '*		GetDataTable(SqlConnection, SqlTransaction)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid) As clsDBmWeldProcedure.clsDtmWeldProcedure
        ' Set up the SQL command that does the actual work of retrieving the data from the database for this dataset.
        Const cstrSelectSQLWhere As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

        Try
            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(cstrSelectSQLWhere, scConnection, stTransaction)
                ' A Guid value makes this a uniqueidentifier parameter. Guid.Empty is queried like
                ' any other value.
                oCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure as clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' If nothing matches, the result is an empty table, not an error. Nothing here
                    ' checks that exactly one row came back.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

    '****************************************************************************************************************************************************************************
    '*	mWeldProcedure.GetDataTableSort
    '*
    '*	Retrieve table <mWeldProcedure> rows to a DataTable that can be sorted.
    '*
    '*	This method is similar to the following method, but takes a string containing a comma separated list of columns to sort by.
    '*
    '*		GetDataTable(SqlConnection, SqlTransaction, Guid guidWeldProcedureID)
    '*
    '*	DO NOT CALL A TYPED DATAADAPTER'S "Fill" OR "FillSchema" METHOD IN THIS METHOD.  
    '*	Doing so will create a problem because FillSchema() adds a SelectCommand using Select * From ..., 
    '*	which will override the SelectCommand that has already been setup.
    '*
    '*		<adapter>.FillSchema(<dataset>/<table>, SchemaType.Source)
    '*	
    '****************************************************************************************************************************************************************************
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid) As clsDBmWeldProcedure.clsDtmWeldProcedure
        ' Set up the SQL command that does the actual work of retrieving the data from the database for this dataset.
        Const cstrSelectSQLWhere As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"
        ' The WHERE is already in the constant, so ORDER BY follows it. The list is checked before
        ' the Try, so a bad list reaches the caller unwrapped.
        Dim strSql As String = String.Concat(cstrSelectSQLWhere , " ORDER BY " , GetOrderByClause(strOrderBy))

        Try
            ' Set up the command object used to execute the SELECT statement.
            Using oCommand as SqlCommand = new SqlCommand(strSql, scConnection, stTransaction)
                oCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)

                ' Set up the DataAdapter Object
                Using oDataAdapter as SqlDataAdapter = new SqlDataAdapter(oCommand)
                    ' Create the strongly typed DataTable to receive the data.
                    Dim dtmWeldProcedure as clsDBmWeldProcedure.clsDtmWeldProcedure = new clsDBmWeldProcedure.clsDtmWeldProcedure()

                    ' Fill the DataTable.
                    oDataAdapter.Fill(dtmWeldProcedure)

                    ' This may be empty, as with the unsorted Guid overload.
                    Return(dtmWeldProcedure)
                End Using
            End Using

        Catch caught As System.Threading.ThreadAbortException
            Throw
        Catch caught As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataTable: Error retrieving data from table ""mWeldProcedure"": " & caught.Message, caught)
        End Try
    End Function

End Class
