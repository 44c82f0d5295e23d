Imports DigitalPilingSystem.mdlDeclaration
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDBNonConformance
#Region "DataTable Functions"
#Region "GetDataTableSort"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command that has a filter Where clause and an Order By clause. A generic List of String is used to build a condition from each parameter's column name.
    ''' Every parameter name must begin with "@"; the column name is the parameter name without it.
    ''' It fills the DataTable with the result of SELECT, FROM, WHERE and ORDER BY.
    ''' </summary>
    ''' <param name="strOrderBy">For strOrderBy, you may use values such as [NCRID] ASC or [NCRID] DESC. To sort more than one field, use [NCRID] ASC, [LocationID] DESC and so on.. </param>
    ''' <param name="aspParams">For aspParams, a parameter is required. A parameter is a special kind of SQL object used for expressing Where clause filters and Update values. It guarantees that values are treated as a literal string and cannot be used to modify the SQL statement. For more information, see T:System.Data.SqlClient.SqlParameter. </param>
    ''' <returns>The function returns a custom strongly typed DataTable containing any rows that were found.</returns>
    ''' <remarks>Each condition is an exact match (=), so this function does not find NULL values.</remarks>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtNonConformance
        Try
            ' List of WHERE conditions and the base SQL command
            Dim strListCondition As New List(Of String)
            ' This column list is repeated in every method of this class. A column change has to
            ' be made in each copy and in the typed table.
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' use a For Each loop to build a condition for each parameter
            For Each sp As SqlParameter In aspParams
                ' Parameter names must begin with "@"
                If sp.ParameterName.StartsWith("@") = False Then
                    ' This is raised before any connection is opened, and the Catch below wraps it
                    ' again. The column name in the condition is the parameter name with '@'
                    ' trimmed from both ends, so "@PileNumber" filters [PileNumber]. That name
                    ' must be a NonConformance column, or SQL Server rejects the query.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                Else
                    ' Adds an exact-match condition for the WHERE clause
                    strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' If List has conditions then add them to WHERE
            If strListCondition.Count > 0 Then
                ' The conditions are joined with AND, so a row must meet every one. For example,
                ' @LocationID and @PileNumber give "WHERE [LocationID] = @LocationID AND
                ' [PileNumber] = @PileNumber". With no parameters the WHERE is left out and every
                ' row is returned. Passing the same parameter name twice repeats its condition,
                ' and SQL Server rejects the duplicated variable.
                strSQL &= " WHERE " & Join(strListCondition.ToArray, " AND ")
            End If
            ' adds an ORDER BY clause
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' The AddRange method adds the parameters to the command
                    sqlCmd.Parameters.AddRange(aspParams)
                    'Obtains any values specified by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dtData As New clsDtNonConformance
                        ' Fills the strongly typed DataTable
                        sdpData.Fill(dtData)
                        Return dtData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "GetDataTableLike"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command that has a filter Where clause. A generic List of String is used to build a condition from each parameter's column name.
    ''' Every parameter name must begin with "@"; the column name is the parameter name without it.
    ''' It fills the DataTable with the result of SELECT, FROM and WHERE.
    ''' </summary>
    ''' <param name="aspParams">For aspParams, a parameter is required. A parameter is a special kind of SQL object used for expressing Where clause filters and Update values. String values are compared with LIKE, so partial matches can be found when the value contains wildcards (for example "Account_Individual%" also finds Account_IndividualInfo); other values are compared with =. It guarantees that values are treated as a literal string and cannot be used to modify the SQL statement. For more information, see T:System.Data.SqlClient.SqlParameter. </param>
    ''' <returns>The function returns a custom strongly typed DataTable containing any rows that were found.</returns>
    ''' <remarks>Conditions use LIKE or =, so this function does not find NULL values.</remarks>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtNonConformance
        Try
            ' List of WHERE conditions and the base SQL command
            Dim strListCondition As New List(Of String)
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' use a For Each loop to build a condition for each parameter
            For Each sp As SqlParameter In aspParams
                ' Parameter names must begin with "@"
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                Else
                    ' Only a value whose runtime type is String gets LIKE. Nothing, DBNull.Value,
                    ' numbers, dates and Guids fall through to =. In LIKE both % and _ are
                    ' wildcards, so "P_1" also matches "PX1". A string with neither wildcard
                    ' matches like an exact comparison.
                    If TypeOf sp.Value Is String Then
                        ' SQL command adds conditions for Where clause for strings
                        strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                    Else
                        ' SQL command adds conditions for Where clause for numbers and dates
                        strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                    End If
                End If
            Next

            ' If List has data then add to WHERE
            If strListCondition.Count > 0 Then
                ' The AND join behaves as in GetDataTableSort. A call with no parameters loads the
                ' whole table, unsorted.
                strSQL &= " WHERE " & Join(strListCondition.ToArray, " AND ")
            End If

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' The AddRange method adds the parameters to the command
                    sqlCmd.Parameters.AddRange(aspParams)
                    'Obtains any values specified by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dtData As New clsDtNonConformance
                        ' Fills the strongly typed DataTable
                        sdpData.Fill(dtData)
                        Return dtData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTableLikeSort"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command that has a filter Where clause and an Order By clause. A generic List of String is used to build a condition from each parameter's column name.
    ''' Every parameter name must begin with "@"; the column name is the parameter name without it.
    ''' It fills the DataTable with the result of SELECT, FROM, WHERE and ORDER BY.
    ''' </summary>
    ''' <param name="strOrderBy">For strOrderBy, you may use values such as [NCRID] ASC or [NCRID] DESC. To sort more than one field, use [NCRID] ASC, [LocationID] DESC and so on.. </param>
    ''' <param name="aspParams">For aspParams, a parameter is required. A parameter is a special kind of SQL object used for expressing Where clause filters and Update values. String values are compared with LIKE, so partial matches can be found when the value contains wildcards (for example "Account_Individual%" also finds Account_IndividualInfo); other values are compared with =. It guarantees that values are treated as a literal string and cannot be used to modify the SQL statement. For more information, see T:System.Data.SqlClient.SqlParameter. </param>
    ''' <returns>The function returns a custom strongly typed DataTable containing any rows that were found.</returns>
    ''' <remarks>Conditions use LIKE or =, so this function does not find NULL values.</remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtNonConformance
        Try
            ' List of WHERE conditions and the base SQL command
            Dim strListCondition As New List(Of String)
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' use a For Each loop to build a condition for each parameter
            For Each sp As SqlParameter In aspParams
                ' Parameter names must begin with "@"
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                Else
                    ' This is the same LIKE-or-= choice as in GetDataTableLike. A string filter
                    ' and a numeric filter can be mixed in one call.
                    If TypeOf sp.Value Is String Then
                        ' SQL command adds conditions for Where clause for strings
                        strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                    Else
                        ' SQL command adds conditions for Where clause for any other value types
                        strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                    End If
                End If
            Next

            ' If List has data then add to WHERE
            If strListCondition.Count > 0 Then
                strSQL &= " WHERE " & Join(strListCondition.ToArray, " AND ")
            End If

            ' An ORDER BY Clause is added with the passed parameter, strOrderBy
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' The AddRange method adds the parameters to the command
                    sqlCmd.Parameters.AddRange(aspParams)
                    'Obtains any values specified by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dtData As New clsDtNonConformance
                        ' Fills the strongly typed DataTable
                        sdpData.Fill(dtData)
                        Return dtData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "GetDataTable for a specific row"
    ''' <summary>
    ''' Returns the rows whose NCRID equals guidNCRID. An id with no match gives an empty table, not
    ''' an error.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal guidNCRID As Guid) As clsDtNonConformance

        Try
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID"

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                ' The id is bound as a parameter. AddWithValue infers the uniqueidentifier type
                ' from the Guid, so no text conversion of the id takes place.
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' AddWithValue adds a value to condition for Where clause.
                    sqlCmd.Parameters.AddWithValue("@NCRID", guidNCRID)
                    'Obtains any values specified by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dtData As New clsDtNonConformance
                        ' Fills the strongly typed DataTable
                        sdpData.Fill(dtData)
                        Return dtData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region " GetDataTableSort for a specific row "
    ''' <summary>
    ''' This is the same lookup as GetDataTable(Guid) plus an ORDER BY. strOrderBy is still
    ''' validated, so a bad sort text makes the whole call fail even though the filter is on NCRID.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidNCRID As Guid) As clsDtNonConformance

        Try
            ' The sort text is checked while this string is built, before a connection is opened.
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] WHERE [NCRID] = @NCRID ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' AddWithValue adds a value to condition for Where clause.
                    sqlCmd.Parameters.AddWithValue("@NCRID", guidNCRID)
                    'Obtains any values specified by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dtData As New clsDtNonConformance
                        ' Fills the strongly typed DataTable
                        sdpData.Fill(dtData)
                        Return dtData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataTable: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#End Region
#Region "DataSet Functions"
#Region "GetDataSet"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command. It fills the DataSet with the result of a SELECT, FROM SQL command.
    ''' </summary>
    ''' <returns>Returns a DataSet</returns>
    Public Shared Function GetDataSet() As clsDsNonConformance
        ' There is no filter, so every row of NonConformance is loaded into memory.
        Try
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                ' The connection is opened here and closed when the Using block ends, including
                ' when Fill raises an error.
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' Reads the data returned by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dsData As New clsDsNonConformance
                        ' Fills the dataset w/ the desired results
                        sdpData.Fill(dsData, "NonConformance")
                        Return dsData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped as in the DataTable functions, keeping the original exception
            ' as InnerException.
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "GetDataSetSort"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command. It fills the DataSet with the result of SELECT, FROM and ORDER BY SQL commands based upon the passed parameter, strOrderBy
    ''' </summary>
    ''' <param name="strOrderBy">The strOrderBy parameter passes the string value that orders any results obtained from the SQL database. Examples are [NCRID] ASC, [NCRID] DESC, [LocationID] ASC, [PileNumber] DESC, [LocationID] ASC, [PileNumber] ASC.</param>
    ''' <returns>Returns a DataSet</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsNonConformance
        Try
            ' This loads every row, sorted by the validated strOrderBy. A Nothing or empty sort
            ' text is rejected rather than being treated as "no sort".
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' Reads the data returned by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dsData As New clsDsNonConformance
                        ' Fills the dataset w/ the desired results
                        sdpData.Fill(dsData, "NonConformance")
                        Return dsData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "GetDataSetSortWhere"
#Region "GetDataSet Where"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command that has a filter Where clause. A generic List of String is used to build a condition from each parameter's column name.
    ''' Every parameter name must begin with "@"; the column name is the parameter name without it.
    ''' It fills the DataSet with the result of SELECT, FROM and WHERE SQL commands.
    ''' </summary>
    ''' <param name="aspParams">For aspParams, a parameter is required. A parameter is a special kind of SQL object used for expressing Where clause filters and Update values. It guarantees that values are treated as a literal string and cannot be used to modify the SQL statement. For more information, see T:System.Data.SqlClient.SqlParameter. </param>
    ''' <returns>The function returns strongly typed DataSet containing any rows that were found.</returns>
    ''' <remarks>Each condition is an exact match (=), so this function does not find NULL values.</remarks>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsNonConformance
        ' These are exact-match filters only. A string containing % is compared literally here;
        ' GetDataSetLike is the variant that treats it as a wildcard.
        Try
            ' List of WHERE conditions and the base SQL command
            Dim strListCondition As New List(Of String)
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' A For Each loop builds a condition for each parameter
            For Each sp As SqlParameter In aspParams
                ' Parameter names must begin with "@"
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                Else
                    ' Adds an exact-match condition for the WHERE clause
                    strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' If List has values then add values to WHERE clause
            If strListCondition.Count > 0 Then
                ' All conditions must hold. An empty parameter list returns every row.
                strSQL &= " WHERE " & Join(strListCondition.ToArray, " AND ")
            End If

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' The AddRange method adds the parameters to the command
                    sqlCmd.Parameters.AddRange(aspParams)
                    ' Reads the data returned by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dsData As New clsDsNonConformance
                        ' Fills the dataset w/ the desired results
                        sdpData.Fill(dsData, "NonConformance")
                        Return dsData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region "GetDataSetSort Where"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command that has a filter Where clause. A generic List of String is used to build a condition from each parameter's column name.
    ''' Every parameter name must begin with "@"; the column name is the parameter name without it.
    ''' It fills the DataSet with the result of SELECT, FROM, WHERE and ORDER BY SQL commands based upon its parameters.
    ''' </summary>
    ''' <param name="strOrderBy">The strOrderBy parameter passes the string value that orders any results obtained from the SQL database. Examples are [NCRID] ASC, [NCRID] DESC, [LocationID] ASC, [PileNumber] DESC, [LocationID] ASC, [PileNumber] ASC.</param>
    ''' <param name="aspParams">For aspParams, a parameter is required. A parameter is a special kind of SQL object used for expressing Where clause filters and Update values. It guarantees that values are treated as a literal string and cannot be used to modify the SQL statement. For more information, see T:System.Data.SqlClient.SqlParameter. </param>
    ''' <returns>The function returns strongly typed DataSet containing any rows that were found.</returns>
    ''' <remarks>Each condition is an exact match (=), so this function does not find NULL values.</remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsNonConformance
        Try
            ' List of WHERE conditions
            Dim strListCondition As New List(Of String)
            ' SELECT and FROM SQL commands
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' A For Each loop builds a condition for each parameter
            For Each sp As SqlParameter In aspParams
                ' Parameter names must begin with "@"
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                Else
                    ' SQL command adds conditions for WHERE clause
                    strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' If List has values then add values to WHERE clause
            If strListCondition.Count > 0 Then
                ' These are the same AND rules as above. The sort is appended only after the WHERE
                ' clause, because SQL Server requires ORDER BY to come last.
                strSQL &= " WHERE " & Join(strListCondition.ToArray, " AND ")
            End If

            ' An ORDER BY Clause is added with the passed parameter, strOrderBy
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' The AddRange method adds the parameters to the command
                    sqlCmd.Parameters.AddRange(aspParams)
                    ' Reads the data returned by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dsData As New clsDsNonConformance
                        ' Fills the dataset w/ the desired results
                        sdpData.Fill(dsData, "NonConformance")
                        Return dsData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#End Region
#Region "GetDataSet Where LIKE"
    ''' <summary>
    ''' This function obtains an SQL data adapter with a SQL command that has a filter Where clause. A generic List of String is used to build a condition from each parameter's column name.
    ''' Every parameter name must begin with "@"; the column name is the parameter name without it.
    ''' It fills the DataSet with the result of SELECT, FROM and WHERE SQL commands.
    ''' </summary>
    ''' <param name="aspParams">For aspParams, a parameter is required. A parameter is a special kind of SQL object used for expressing Where clause filters and Update values. String values are compared with LIKE, so partial matches can be found when the value contains wildcards (for example "Account_Individual%" also finds Account_IndividualInfo); other values are compared with =. It guarantees that values are treated as a literal string and cannot be used to modify the SQL statement. For more information, see T:System.Data.SqlClient.SqlParameter. </param>
    ''' <returns>The function returns strongly typed DataSet containing any rows that were found.</returns>
    ''' <remarks>Conditions use LIKE or =, so this function does not find NULL values.</remarks>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsNonConformance
        Try
            ' List of WHERE conditions
            Dim strListCondition As New List(Of String)
            ' SELECT and FROM SQL commands
            Dim strSQL As String = "SELECT [NCRID], [LocationID], [PileNumber], [NCRRefPre], [NCRRefSuf], [NCRCategory], [NCRDescription], [NCRPhotoPath], [RemedialType], [RemedialDetails], [RootCause], [PreventativeDetails], [NCRBy], [NCRSignature], [NCRDate], [NCRCloseOutBy], [NCRCloseOutSignature], [NCRCloseOutDate], [CreatedDate], [ModifiedDate] FROM [NonConformance]"

            ' A For Each loop builds a condition for each parameter
            For Each sp As SqlParameter In aspParams
                ' Parameter names must begin with "@"
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                Else
                    ' SQL command adds conditions for WHERE clause
                    If TypeOf sp.Value Is String Then
                        ' SQL command adds conditions for WHERE clause. LIKE is used for string values
                        strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                    Else
                        ' SQL command adds conditions for WHERE clause
                        strListCondition.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                    End If
                End If
            Next

            ' If List has values then add values to WHERE clause
            If strListCondition.Count > 0 Then
                ' The conditions are ANDed together. With no parameters every row is returned,
                ' unsorted.
                strSQL &= " WHERE " & Join(strListCondition.ToArray, " AND ")
            End If

            ' Establish connections to database and implement a SQL commands to gather data from the SQL database
            Using sqlConn As New SqlConnection(g_strConnectionString)
                sqlConn.Open()
                Using sqlCmd As New SqlCommand(strSQL, sqlConn)
                    ' The AddRange method adds the parameters to the command
                    sqlCmd.Parameters.AddRange(aspParams)
                    ' Reads the data returned by the SQL command
                    Using sdpData As New SqlDataAdapter(sqlCmd)
                        Dim dsData As New clsDsNonConformance
                        ' Fills the dataset w/ the desired results
                        sdpData.Fill(dsData, "NonConformance")
                        Return dsData
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBNonConformance.GetDataSet: Error retrieving data from table ""NonConformance"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#End Region
#Region "ORDER BY validation"
    ''' <summary>
    ''' Accepts only a comma separated list of column names, optionally bracketed and followed by ASC or DESC.
    ''' </summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' Each sort item is either a bracketed name, which may hold any character except [ and ],
        ' or a plain name that starts with a letter or underscore. Dotted parts such as
        ' [NonConformance].[NCRID] are accepted, and each item may end with ASC or DESC. Names are
        ' not checked against the table, so an unknown column passes here and is only rejected by
        ' SQL Server when the query runs.
        Const strColumn As String = "(\[[^\[\]]+\]|[A-Za-z_][A-Za-z0-9_]*)(\.(\[[^\[\]]+\]|[A-Za-z_][A-Za-z0-9_]*))*(\s+(ASC|DESC))?"
        ' Nothing is tested first because Regex.IsMatch raises an error on a null input. The ^ and
        ' $ anchors require the whole text to match, and case is ignored. So "[NCRID] ASC,
        ' LocationID desc" passes, while an empty string, a trailing comma or "[NCRID]; DELETE"
        ' fails.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$", RegexOptions.IgnoreCase) Then
            ' Callers call this inside their Try block, so this error reaches them wrapped in an
            ' ApplicationException, and no query is sent.
            Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The text is returned exactly as given, spaces included. Only its shape has been checked.
        Return strOrderBy
    End Function
#End Region
End Class
