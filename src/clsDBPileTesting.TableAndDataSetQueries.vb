Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileTesting
    ''' <summary>
    ''' Returns a strongly typed DataTable containing records based on
    ''' a previously specified ORDER BY clause.
    ''' </summary>
    ''' <returns>clsDtPileTesting</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDtPileTesting
        Try
            ' BuildOrderBy runs inside the Try, so an invalid sort clause reaches the caller as an
            ' ApplicationException wrapping the ArgumentException, not as the ArgumentException
            ' itself.
            strOrderBy = BuildOrderBy(strOrderBy)
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                ' The parameter name doubles as the column name, so "@Zone" filters on [Zone]. A
                ' name without the leading '@' is refused before any SQL is built or any
                ' connection is opened.
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                ' Append each parameter name to list of parameters
                strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, and every row in PileTesting is
            ' returned in the requested order.
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Append ORDER BY clause
            strSQL += " ORDER BY " + strOrderBy

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dtPileTesting As New clsDtPileTesting

                        ' Fill data set.
                        adDB.Fill(dtPileTesting)

                        ' Returning from inside the Using blocks disposes the adapter, command and
                        ' connection on the way out. A query that matches nothing returns an empty
                        ' table, not Nothing.
                        Return dtPileTesting
                    End Using
                End Using

                ' Close connection (although Using block would do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged so it is not wrapped into an ApplicationException by
            ' the handler below.
            Throw

        Catch exp As Exception
            ' Every other failure, including connection, SQL and sort-clause errors, is wrapped
            ' with the table name in the message. The original exception stays available as
            ' InnerException.
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataTable containing records that satisfy
    ''' the specified WHERE clause.
    ''' </summary>
    ''' <returns>clsDtPileTesting</returns>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As clsDtPileTesting
        ' This builds the same filters as GetDataTableLike's sorted counterpart but adds no ORDER
        ' BY, so SQL Server returns rows in no guaranteed order.
        Try
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                ' A String value is compared with LIKE, so the caller supplies any % or _
                ' wildcards. "P1%" matches every pile number starting with P1, while "P1" without
                ' wildcards behaves as an exact match. Values of other types, including Nothing
                ' and DBNull.Value, take the '=' branch.
                If TypeOf (paramCurrent.Value) Is String Then
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] LIKE " + paramCurrent.ParameterName)
                Else
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
                End If
            Next
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dtPileTesting As New clsDtPileTesting

                        ' Fill data set.
                        adDB.Fill(dtPileTesting)

                        Return dtPileTesting
                    End Using
                End Using

                ' Close connection (although Using block would do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataTable containing records that satisfy
    ''' the specified WHERE clause with ORDER BY clause.
    ''' </summary>
    ''' <returns>clsDtPileTesting</returns>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDtPileTesting
        Try
            ' As in GetDataTableSort, a rejected sort clause is caught below and rethrown as an
            ' ApplicationException.
            strOrderBy = BuildOrderBy(strOrderBy)
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                ' String values use LIKE and all other values use '=', with terms joined by AND.
                ' For example, @PileNumber = "P1%" and @IsActive = True give "[PileNumber] LIKE
                ' @PileNumber AND [IsActive] = @IsActive".
                If TypeOf (paramCurrent.Value) Is String Then
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] LIKE " + paramCurrent.ParameterName)
                Else
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
                End If
            Next
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Append ORDER BY clause
            strSQL += " ORDER BY " + strOrderBy

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dtPileTesting As New clsDtPileTesting

                        ' Fill data set.
                        adDB.Fill(dtPileTesting)

                        Return dtPileTesting
                    End Using
                End Using

                ' Close connection (although Using block would do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Gets a PileTesting record based on the primary key
    ''' and returns the values as a typed DataTable.
    ''' </summary>
    ''' <param name="guidPileTestingID">PileTestingID of type System.Guid</param>    
    ''' <returns>clsDtPileTesting</returns>  
    Public Shared Function GetDataTable(ByVal guidPileTestingID As System.Guid) As clsDtPileTesting
        ' A Guid with no matching row returns an empty table rather than throwing.
        Try
            ' Declare variable for SQL string.
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID"

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameter to command.
                    cmdDB.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the record.
                        Dim dtPileTesting As New clsDtPileTesting

                        ' Fill data set.
                        adDB.Fill(dtPileTesting)

                        Return dtPileTesting
                    End Using
                End Using

                ' Close connection (although the Using block will do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Gets a record based on the primary key
    ''' and returns the values as a typed DataTable with associated ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">stringName of order by</param>
    ''' <param name="guidPileTestingID">PileTestingID of type System.Guid</param>    
    ''' <returns>clsDtPileTesting</returns>  
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidPileTestingID As System.Guid) As clsDtPileTesting
        Try
            ' The only filter is the Guid, so the sort clause orders just the rows that share that
            ' PileTestingID.
            strOrderBy = BuildOrderBy(strOrderBy)
            ' Declare variable for SQL string.
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID ORDER BY " + strOrderBy

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameter to command.
                    cmdDB.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the record.
                        Dim dtPileTesting As New clsDtPileTesting

                        ' Fill data set.
                        adDB.Fill(dtPileTesting)

                        Return dtPileTesting
                    End Using
                End Using

                ' Close connection (although the Using block will do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing all
    ''' the records in the PileTesting database table.
    ''' </summary>
    ''' <returns>clsDsPileTesting</returns>
    Public Shared Function GetDataSet() As clsDsPileTesting
        ' There is no filter and no ORDER BY, so every row comes back in no guaranteed order. Rows
        ' are filled into the dataset table named "PileTesting". Fill adds a separate table if the
        ' typed dataset names its table differently.
        Try
            ' Declare variable for SQL string.
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting]"

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dsPileTesting As New clsDsPileTesting

                        ' Fill data set.
                        adDB.Fill(dsPileTesting, "PileTesting")

                        Return dsPileTesting
                    End Using
                End Using

                ' Close connection (although the Using block will do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing all 
    ''' the records in the PileTesting database table
    ''' with associated ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">stringName of order by.</param>
    ''' <returns>clsDsPileTesting</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPileTesting
        Try
            ' Every row is returned, ordered by the validated clause, in the same "PileTesting"
            ' dataset table used by GetDataSet.
            strOrderBy = BuildOrderBy(strOrderBy)
            ' Declare variable for SQL string.
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM [PileTesting] ORDER BY " + strOrderBy

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dsPileTesting As New clsDsPileTesting

                        ' Fill data set.
                        adDB.Fill(dsPileTesting, "PileTesting")

                        Return dsPileTesting
                    End Using
                End Using

                ' Close connection (although the Using block will do it for us).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing all
    ''' the records that satisfy the specified WHERE clause.
    ''' </summary>
    ''' <returns>clsDsPileTesting</returns>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDsPileTesting
        ' Only '=' comparisons are built here, even for strings. "P1%" matches only a pile number
        ' that is literally "P1%". GetDataSetLike is the variant that pattern-matches string
        ' values.
        Try
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                ' Append each parameter name to list of parameters
                strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
            Next
            ' With no parameters the WHERE clause is omitted, which returns the same rows as the
            ' parameterless GetDataSet.
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dsPileTesting As New clsDsPileTesting

                        ' Fill data set.
                        adDB.Fill(dsPileTesting, "PileTesting")

                        Return dsPileTesting
                    End Using
                End Using

                ' Close connection (although it would be done automatically).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing all
    ''' the records that satisfy the specified WHERE clause
    ''' with the associated ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">stringName of order by</param>
    ''' <returns>clsDsPileTesting</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileTesting
        Try
            ' An empty or unknown sort clause is rejected here before any connection is opened.
            strOrderBy = BuildOrderBy(strOrderBy)
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                ' Append each parameter name to list of parameters
                strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
            Next
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Append ORDER BY clause
            strSQL += " ORDER BY " + strOrderBy

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dsPileTesting As New clsDsPileTesting

                        ' Fill data set.
                        adDB.Fill(dsPileTesting, "PileTesting")

                        Return dsPileTesting
                    End Using
                End Using

                ' Close connection (although it would be done automatically).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing all
    ''' the records that satisfy the specified WHERE clause.
    ''' </summary>
    ''' <returns>clsDsPileTesting</returns>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As clsDsPileTesting
        ' This uses the same LIKE-for-strings rule as GetDataTableLike, but fills the
        ' "PileTesting" table of a typed dataset instead of returning a table.
        Try
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                If TypeOf (paramCurrent.Value) Is String Then
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] LIKE " + paramCurrent.ParameterName)
                Else
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
                End If
            Next
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dsPileTesting As New clsDsPileTesting

                        ' Fill data set.
                        adDB.Fill(dsPileTesting, "PileTesting")

                        Return dsPileTesting
                    End Using
                End Using

                ' Close connection (although it would be done automatically).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing all
    ''' the records that satisfy the specified WHERE clause
    ''' with the associated ORDER BY clause.
    ''' </summary>
    ''' <param name="strOrderBy">stringName of order by</param>
    ''' <returns>clsDsPileTesting</returns>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDsPileTesting
        Try
            ' The sort clause is validated before the WHERE clause is built, so a bad clause fails
            ' even when the filter parameters are valid.
            strOrderBy = BuildOrderBy(strOrderBy)
            ' Declare variables
            Dim strParamList As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber]" + _
                                            ", [PileTestingType], [PileTestingTypeName]" + _
                                            ", [CreatedDate], [ModifiedDate]" + _
                                            ", [Zone]" + _
                                            ", [IsActive]" + _
                                    " FROM [PileTesting]"

            ' Append any parameters to SQL to form WHERE clause
            For Each paramCurrent As SqlParameter In aspParams
                If Not paramCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + paramCurrent.ParameterName)
                End If
                If TypeOf (paramCurrent.Value) Is String Then
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] LIKE " + paramCurrent.ParameterName)
                Else
                    strParamList.Add("[" + paramCurrent.ParameterName.Trim("@"c) + "] = " + paramCurrent.ParameterName)
                End If
            Next
            If strParamList.Count > 0 Then
                ' Some parameters exist.  Add WHERE clause with parameter names joined by the AND operator.
                strSQL += " WHERE " + Join(strParamList.ToArray, " AND ")
            End If

            ' Append ORDER BY clause
            strSQL += " ORDER BY " + strOrderBy

            ' Open connection.
            Using cnDB As New SqlConnection(mdlDeclaration.g_strConnectionString)
                cnDB.Open()

                ' Create command.
                Using cmdDB As New SqlCommand(strSQL, cnDB)

                    ' Add parameters to command.
                    cmdDB.Parameters.AddRange(aspParams)

                    ' Execute the query, storing the results in a SqlDataAdapter.
                    Using adDB As New SqlDataAdapter(cmdDB)

                        ' Create typed dataset to hold the records.
                        Dim dsPileTesting As New clsDsPileTesting

                        ' Fill data set.
                        adDB.Fill(dsPileTesting, "PileTesting")

                        Return dsPileTesting
                    End Using
                End Using

                ' Close connection (although it would be done automatically).
                cnDB.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw

        Catch exp As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' This is the set of columns ORDER BY will accept, and it matches the SELECT list used by
    ''' every query here. A column added to the queries cannot be sorted on until it is added here
    ''' too.
    ''' </summary>
    Private Shared ReadOnly m_astrSortColumns As String() = {"PileTestingID", "PileNumber", "PileTestingType", "PileTestingTypeName", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}

    ''' <summary>
    ''' Rebuilds an ORDER BY clause from a comma-separated list of PileTesting
    ''' column names, each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' Every sort method passes its caller's text through here before it is joined into the
        ' SQL, so only names from m_astrSortColumns and the words ASC or DESC reach the ORDER BY.
        ' Nothing, an empty string or all whitespace throws rather than leaving a bare ORDER BY.
        If strOrderBy Is Nothing OrElse strOrderBy.Trim().Length = 0 Then
            Throw New ArgumentException("ORDER BY clause is empty.")
        End If
        Dim strTerms As New List(Of String)
        For Each strItem As String In strOrderBy.Split(","c)
            ' Each comma-separated item is split on spaces, tabs and line breaks with empty
            ' entries dropped, so "Zone   DESC" gives two parts. An empty item, such as the one
            ' after the trailing comma in "Zone,", gives zero parts and throws below.
            Dim astrParts As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Three or more parts, such as "Zone DESC NULLS", are rejected, so only a bare column
            ' with at most one direction word passes.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid ORDER BY term: " + strItem)
            End If
            Dim strColumn As String = astrParts(0)
            ' The prefixes are tested in order against the already-shortened name, so
            ' "[PileTesting].Zone" and "PileTesting.Zone" both reduce to "Zone". Any other table
            ' prefix stays on and fails the whitelist.
            For Each strPrefix As String In New String() {"[PileTesting].", "PileTesting."}
                If strColumn.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) Then
                    strColumn = strColumn.Substring(strPrefix.Length)
                End If
            Next
            ' Requiring a length above 2 stops "[]" from being cut to an empty name; it stays "[]"
            ' and fails the whitelist instead. Only one outer pair is removed, so "[[Zone]]" fails
            ' too.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            Dim strMatch As String = Nothing
            For Each strKnown As String In m_astrSortColumns
                ' The match ignores case, but strMatch keeps the whitelist spelling, so the
                ' emitted SQL is the same whatever casing the caller used.
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                    strMatch = strKnown
                    Exit For
                End If
            Next
            If strMatch Is Nothing Then
                ' The message shows the term as the caller wrote it, before prefix and bracket
                ' stripping.
                Throw New ArgumentException("Invalid ORDER BY column: " + astrParts(0))
            End If
            ' With no direction word the term is emitted bare, leaving SQL Server's default
            ' ascending order.
            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                ' ToUpperInvariant accepts "desc" or "Desc" without depending on the current
                ' culture's upper-casing rules.
                strDirection = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ArgumentException("Invalid ORDER BY direction: " + astrParts(1))
                End If
                strDirection = " " + strDirection
            End If
            ' Each term is rebuilt from the whitelist spelling in brackets, so "pilenumber desc,
            ' [PileTesting].zone" becomes "[PileNumber] DESC, [Zone]".
            strTerms.Add("[" + strMatch + "]" + strDirection)
        Next
        Return Join(strTerms.ToArray, ", ")
    End Function

End Class
