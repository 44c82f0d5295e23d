Imports Microsoft.VisualBasic
Imports System
Imports System.ApplicationException
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer

Partial Friend NotInheritable Class clsDBmWelder

#Region "Public Methods: Fill performing a SELECT"

    ''' <summary>
    ''' Returns a typed DataTable containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataTable.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelder
        ' Each parameter becomes one equality condition on the column of the same name, and every
        ' condition must hold. With no parameters there is no WHERE clause and every welder is
        ' returned. When nothing matches, an empty table comes back, not Nothing.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                ' The parameter name is the only link between a parameter and its column, so a
                ' name without "@" is rejected before any SQL runs. This exception is raised
                ' inside the Try, so the caller receives it wrapped by the catch below, with the
                ' method prefix in front of this message.
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                ' Trim strips "@" from both ends of the name, so "@WelderName" yields
                ' "[WelderName] = @WelderName". The name is not checked against the table's
                ' columns, so an unknown one fails at execution and is wrapped like any other
                ' error.
                slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next
            ' Conditions keep the order of the parameters, so two parameters give "WHERE
            ' [WelderID] = @WelderID AND [WelderName] = @WelderName".
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                ' These same SqlParameter objects are added to the command, so their names must
                ' match the placeholders built above. SqlClient rejects a parameter that already
                ' belongs to another command's collection, so callers pass new parameter objects
                ' on each call.
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dtmReturn As New clsDtmWelder()
                    ' Fill opens a closed connection and closes it again afterwards, but leaves an
                    ' open connection open. Rows map onto the typed table's columns by name, so
                    ' the SELECT list must keep the names WelderID and WelderName.
                    sdaAdapter.Fill(dtmReturn)
                    ' Returning inside the Using blocks still disposes the adapter and the
                    ' command, and the filled table does not depend on either.
                    Return dtmReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than turned into an
            ' ApplicationException, so callers can still tell it apart.
            Throw
        Catch Ex As Exception
            ' Every other failure, including SQL errors and the checks above, becomes an
            ' ApplicationException that keeps the original as InnerException. All the GetDataTable
            ' variants share this prefix, so the message alone does not tell which overload
            ' failed.
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataTable containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataTable.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelder
        ' Builds the same conditions as GetDataTable, then sorts by a list of columns the caller
        ' supplies.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            ' ORDER BY must follow the WHERE clause, so it is appended last. The list is spliced
            ' into the SQL text rather than passed as a parameter, which is why it goes through
            ' CheckOrderBy first. A rejected list throws here and is wrapped by the catch below.
            strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dtmReturn As New clsDtmWelder()
                    sdaAdapter.Fill(dtmReturn)
                    Return dtmReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns a typed DataTable containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataTable.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelder
        ' Like GetDataTable, except that string values are compared with LIKE, so the caller
        ' supplies any wildcards. For example, "Sm%" matches names starting with "Sm", and a
        ' string without wildcards acts as an exact match.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                ' Only the runtime type of Value decides the operator, so a Guid, a number, DBNull
                ' or Nothing takes the "=" branch.
                If TypeOf spCurrent.Value Is String Then
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dtmReturn As New clsDtmWelder()
                    sdaAdapter.Fill(dtmReturn)
                    Return dtmReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataTable containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataTable.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmWelder
        ' Combines the LIKE conditions of GetDataTableLike with the checked ORDER BY of
        ' GetDataTableSort.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                If TypeOf spCurrent.Value Is String Then
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dtmReturn As New clsDtmWelder()
                    sdaAdapter.Fill(dtmReturn)
                    Return dtmReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataTable containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="guidWelderID">A <see cref="System.Guid" /> containing the
    ''' WelderID requested.</param>
    ''' <returns>Returns a typed DataTable.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidWelderID As System.Guid) As clsDtmWelder
        ' Looks up one welder by ID. The table holds only rows whose WelderID equals the given
        ' value and is empty when there is none.
        Try
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID"
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as
                ' uniqueidentifier.
                scmdToExecute.Parameters.AddWithValue("@WelderID", guidWelderID)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dtmReturn As New clsDtmWelder()
                    sdaAdapter.Fill(dtmReturn)
                    Return dtmReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataTable containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="guidWelderID">A <see cref="System.Guid" /> containing the
    ''' WelderID requested.</param>
    ''' <returns>Returns a typed DataTable.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidWelderID As System.Guid) As clsDtmWelder
        Try
            ' The sort list passes through CheckOrderBy before it is spliced into the SQL text. A
            ' rejected list is wrapped by the catch below.
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddWithValue("@WelderID", guidWelderID)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dtmReturn As New clsDtmWelder()
                    sdaAdapter.Fill(dtmReturn)
                    Return dtmReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

#End Region

#Region "Public Methods: Deperecated Functions"

    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsmWelder
        ' Returns every welder with no filter, in whatever order the server yields.
        Try
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    ' The source table name "mWelder" decides which table in the data set receives
                    ' the rows. It must match the typed data set's table name, or Fill adds a
                    ' separate untyped table with that name.
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            ' All the GetDataSet variants share this prefix, and the original error stays
            ' available as InnerException.
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsmWelder
        Try
            ' ORDER BY is added without a WHERE clause, so every welder comes back sorted.
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]" & " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

#End Region

#Region "Public Methods: Deperecated DataSet Functions"

    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        ' DataSet counterpart of the GetDataTable overload that takes parameters, with the same
        ' condition building and the same "@" rule.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        ' DataSet counterpart of the GetDataTableSort overload that takes parameters, with ORDER
        ' BY appended after any WHERE clause.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        ' DataSet counterpart of GetDataTableLike, where strings are compared with LIKE and all
        ' other values with "=".
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                If TypeOf spCurrent.Value Is String Then
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter">SqlParameters</see>
    ''' used to refine the results of the SELECT statement.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        ' DataSet counterpart of GetDataTableLikeSort, where LIKE conditions come first and the
        ' checked ORDER BY last.
        Try
            Dim slstConditions As New List(Of String)
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each spCurrent As SqlParameter In aspParams
                If Not (spCurrent.ParameterName.StartsWith("@")) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                If TypeOf spCurrent.Value Is String Then
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                Else
                    slstConditions.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next
            If (slstConditions.Count > 0) Then strSql &= " WHERE " & Join(slstConditions.ToArray, " AND ")
            strSql &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="guidWelderID">A <see cref="System.Guid" /> containing the
    ''' WelderID requested.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidWelderID As System.Guid) As clsDsmWelder
        ' DataSet counterpart of the GetDataTable overload that takes a Guid. It returns an empty
        ' "mWelder" table when no row has that ID.
        Try
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID"
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddWithValue("@WelderID", guidWelderID)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed DataSet containing the requested Data.
    ''' </summary>
    ''' <param name="strOrderBy">A list of columns (comma seperated) to
    ''' order the results by.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection" /> 
    ''' used to retrieve data from the database.</param>
    ''' <param name="guidWelderID">A <see cref="System.Guid" /> containing the
    ''' WelderID requested.</param>
    ''' <returns>Returns a typed DataSet.</returns>
    ''' <exception cref="ApplicationException">Thrown when any errors occur.
    ''' The exception's Message property contains the text of the error.</exception>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidWelderID As System.Guid) As clsDsmWelder
        ' DataSet counterpart of the GetDataTableSort overload that takes a Guid. The sort list is
        ' checked by CheckOrderBy before it joins the SQL text.
        Try
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scmdToExecute As New SqlCommand(strSql, scConnection)
                scmdToExecute.Parameters.AddWithValue("@WelderID", guidWelderID)
                Using sdaAdapter As New SqlDataAdapter(scmdToExecute)
                    Dim dstReturn As New clsDsmWelder()
                    sdaAdapter.Fill(dstReturn, "mWelder")
                    Return dstReturn
                End Using
            End Using
        Catch Ex As System.Threading.ThreadAbortException
            Throw
        Catch Ex As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet: " & "Error retrieving data from table ""mWelder"": " & Ex.Message, Ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Allows only column names, brackets, dots, commas, spaces and
    ''' ASC/DESC in an ORDER BY list.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' \w covers letters, digits and underscores. Each comma-separated item must be one column
        ' name, plain or bracketed and optionally dotted, followed by at most ASC or DESC.
        ' Parentheses, quotes, semicolons and hyphens are rejected, so
        ' "[WelderName] DESC, WelderID" passes while "LEN(WelderName)" fails. Nothing and the
        ' empty string are also rejected, because the pattern needs at least one character. Column
        ' names are not checked against the table here, so an unknown one fails only when the
        ' query runs.
        Dim strName As String = "(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*"
        Dim strItem As String = "\s*" & strName & "(?:\s+(?:ASC|DESC))?\s*"
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^" & strItem & "(?:," & strItem & ")*$", RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid ORDER BY list: " & strOrderBy)
        Return strOrderBy
    End Function

End Class
