' Runs read-only SELECT queries against the CleanOutBackfill table and returns the rows in a new
' strongly typed DataTable or DataSet. The filtered overloads turn each caller-supplied
' SqlParameter into a column condition, joined with AND; the column is named after the parameter.
' In the Like variants, string values use LIKE and all other values use equality. The Sort
' variants append an ORDER BY built by OrderByClause. CheckParameterName and OrderByClause reject
' text that does not match fixed patterns before it is concatenated into the SQL. Each method
' opens its own connection from g_strConnectionString and wraps any failure except
' ThreadAbortException in an ApplicationException.
#Region "Imports statements"

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

#End Region

#Region "clsDBCleanOutBackfill class"

Partial Friend NotInheritable Class clsDBCleanOutBackfill

    Private Shared Sub CheckParameterName(ByVal strName As String)
        If Not Regex.IsMatch(strName, "^@\w+$") Then
            Throw New ApplicationException("Invalid parameter name. Parameter: " & strName)
        End If
    End Sub

    ''' <summary>
    ''' Validates a comma-separated sort list term by term and rebuilds it with ", " between trimmed
    ''' terms. For example " PileNumber desc ,[ProcessDate]" becomes "PileNumber desc,
    ''' [ProcessDate]". An empty string, or a trailing comma, yields an empty term that fails the
    ''' pattern and throws. Callers invoke this inside their Try blocks, so these errors, and the
    ''' error that Split raises on Nothing, reach the caller wrapped in their ApplicationException.
    ''' </summary>
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
        Dim alTerms As New List(Of String)
        For Each strTerm As String In strOrderBy.Split(","c)
            ' A term is an identifier, optionally in brackets, optionally qualified with dots (for
            ' example "t.[Col]"), optionally followed by ASC or DESC in any case, with whitespace
            ' allowed only around the whole term. The error message reports the full input, not
            ' the term that failed.
            If Not Regex.IsMatch(strTerm, "^\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))*(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Only surrounding whitespace is removed; the identifier and the direction keyword
            ' keep the caller's casing.
            alTerms.Add(strTerm.Trim())
        Next
        Return Join(alTerms.ToArray, ", ")
    End Function

#Region "Data access methods"
#Region "GetData methods"

#Region "Select dbo.usp_CleanOutBackfill_Select"

#Region "Overload for sorting options and selecting records"
    ''' <summary>
    ''' Filters with equality on every parameter, whatever its value type, then sorts. With no
    ''' parameters it returns every row in the requested order.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
        Try

            ' Create the query statement and parameter lists
            Dim alCriteria As New List(Of String)
            ' This column list is repeated verbatim in every query in this file, so a change to
            ' the table's columns has to be made in each copy.
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"
            For Each sp As SqlParameter In aspParams
                ' CheckParameterName also requires the "@", but this earlier test gives a more
                ' specific message when only the prefix is missing.
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The name must pass this check before it is concatenated into the criteria below.
                CheckParameterName(sp.ParameterName)
                ' Trim("@"c) removes the single "@" that CheckParameterName allows, leaving the
                ' bare column name. For example "@LocationID" produces "[LocationID] =
                ' @LocationID". A name that is not a column of the table passes here and fails
                ' only when SQL Server runs the query.
                alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            ' Add WHERE clause if required
            If alCriteria.Count > 0 Then
                ' For two parameters @PileNumber and @DrillRigNo the query ends " WHERE
                ' [PileNumber] = @PileNumber AND [DrillRigNo] = @DrillRigNo".
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' Add ORDER BY clause
            strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

            ' Execute SQL command
            Dim clsDT As clsDtCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    ' The caller's own SqlParameter objects are attached, so the placeholders
                    ' built above resolve to their values.
                    cdm.Parameters.AddRange(aspParams)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDT = New clsDtCleanOutBackfill
                        ' The connection is already open, so the adapter runs the query on it.
                        adp.Fill(clsDT)
                    End Using
                End Using
                ' The Using block also disposes the connection, which covers the path where an
                ' exception skips this line.
                cnSql.Close()
            End Using

            ' Return the strongly typed datatable
            Return clsDT

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            ' The first Catch rethrows ThreadAbortException unchanged; anything else is wrapped
            ' with the original kept as InnerException. Every DataTable overload in this file uses
            ' the same "GetDataTable" prefix.
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataTableSort()
#End Region

#Region "Overload for selecting specified records"
    ''' <summary>
    ''' Like GetDataSetLike but returns a DataTable. Because there is no ORDER BY, the row order is
    ''' whatever the server returns.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
        Try

            ' Create the query statement and parameter lists
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                CheckParameterName(sp.ParameterName)
                ' The branch depends on the runtime type of Value, not on the declared SqlDbType.
                ' Nothing and DBNull.Value are not String, so they take the equality branch, which
                ' matches no rows under SQL Server's default ANSI_NULLS setting.
                If TypeOf (sp.Value) Is String Then
                    ' LIKE only acts as a pattern match if the caller puts wildcards in the value.
                    ' For example @PileNumber = "P1%" matches every pile number starting with
                    ' "P1", while "P1" alone behaves much like equality.
                    alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Non-string values such as Guid, numbers or dates are compared exactly.
                    alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' Add WHERE clause if required
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' Execute SQL command
            Dim clsDT As clsDtCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    cdm.Parameters.AddRange(aspParams)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDT = New clsDtCleanOutBackfill
                        adp.Fill(clsDT)
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed datatable
            Return clsDT

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataTableLike()
#End Region

#Region "Overload for sorting options and selecting specified records"
    ''' <summary>
    ''' Combines the LIKE-or-equality filtering of GetDataTableLike with the ORDER BY of
    ''' GetDataTableSort. The sort text is validated after the criteria are built but before the
    ''' connection opens.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
        Try

            ' Create the query statement and parameter lists
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                CheckParameterName(sp.ParameterName)
                ' Same type test as in GetDataTableLike: String values get LIKE and all others get
                ' "=".
                If TypeOf (sp.Value) Is String Then
                    alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' Add WHERE clause if required
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' Add ORDER BY clause
            strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

            ' Execute SQL command
            Dim clsDT As clsDtCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    cdm.Parameters.AddRange(aspParams)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDT = New clsDtCleanOutBackfill
                        adp.Fill(clsDT)
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed datatable
            Return clsDT

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataTableLikeSort()
#End Region

#Region "Overload for selecting one record by primary key"
    ''' <summary>
    ''' Looks up rows by CleanOutBackfillID using fixed SQL, so no name validation is needed. If no
    ''' row matches, the returned table is empty rather than Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal guidCleanOutBackfillID As System.Guid) As clsDtCleanOutBackfill
        Try

            ' Create the query statement
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill] WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            ' Execute SQL command
            Dim clsDT As clsDtCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    ' AddWithValue infers the SQL type from the Guid argument, which maps to
                    ' uniqueidentifier.
                    cdm.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDT = New clsDtCleanOutBackfill
                        adp.Fill(clsDT)
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed datatable
            Return clsDT

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataTable()
#End Region

#Region "Overload for sorting options and selecting one record by primary key"
    ''' <summary>
    ''' Same lookup as GetDataTable(Guid) with a caller-chosen ORDER BY. The sort text is still
    ''' validated, so an empty strOrderBy throws even though the filter is fixed.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidCleanOutBackfillID As System.Guid) As clsDtCleanOutBackfill
        Try

            ' Create the query statement
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill] WHERE [CleanOutBackfillID] = @CleanOutBackfillID ORDER BY " & OrderByClause(strOrderBy)

            ' Execute SQL command
            Dim clsDT As clsDtCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    cdm.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDT = New clsDtCleanOutBackfill
                        adp.Fill(clsDT)
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed datatable
            Return clsDT

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataTableSort()
#End Region

#Region "Overload for selecting all records"
    ''' <summary>
    ''' Returns every row of the table with no filter and no ORDER BY.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As clsDsCleanOutBackfill
        Try

            ' Create the query statement
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"

            ' Execute SQL command
            Dim clsDS As clsDsCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDS = New clsDsCleanOutBackfill
                        ' The rows are loaded into the DataSet table named "CleanOutBackfill". The
                        ' adapter uses that table if the typed DataSet defines it, and otherwise
                        ' adds a table with that name.
                        adp.Fill(clsDS, "CleanOutBackfill")
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed dataset
            Return clsDS

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            ' DataSet overloads share this "GetDataSet" prefix regardless of which one failed.
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataSet()
#End Region

#Region "Overload for sorting options and selecting all records"
    ''' <summary>
    ''' Returns the whole table sorted. The sort text is the only caller input placed in the SQL,
    ''' and it goes through OrderByClause.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsCleanOutBackfill
        Try

            ' Create the query statement
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill] ORDER BY " & OrderByClause(strOrderBy)

            ' Execute SQL command
            Dim clsDS As clsDsCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDS = New clsDsCleanOutBackfill
                        adp.Fill(clsDS, "CleanOutBackfill")
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed dataset
            Return clsDS

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataSetSort()
#End Region

#Region "Overload for selecting specified records"
    ''' <summary>
    ''' Unlike GetDataSetLike, string values here are compared with "=", so "%" in a value is
    ''' matched literally rather than as a wildcard.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill
        Try

            ' Create the query statement and parameter lists
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                CheckParameterName(sp.ParameterName)
                ' Same name-to-column mapping as in GetDataTableSort: "@Name" becomes "[Name] =
                ' @Name".
                alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            ' Add WHERE clause if required
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' Execute SQL command
            Dim clsDS As clsDsCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    ' The placeholders in the WHERE clause only resolve because these same
                    ' parameter objects are attached to the command.
                    cdm.Parameters.AddRange(aspParams)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDS = New clsDsCleanOutBackfill
                        adp.Fill(clsDS, "CleanOutBackfill")
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed dataset
            Return clsDS

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataSet()
#End Region

#Region "Overload for sorting options and selecting specified records"
    ''' <summary>
    ''' DataSet counterpart of GetDataTableSort(String, SqlParameter()), with equality filters on
    ''' every parameter followed by the validated ORDER BY.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill
        Try

            ' Create the query statement and parameter lists
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                CheckParameterName(sp.ParameterName)
                ' Every parameter becomes an equality test here, including string values.
                alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            ' Add WHERE clause if required
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' Add ORDER BY clause
            strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

            ' Execute SQL command
            Dim clsDS As clsDsCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    cdm.Parameters.AddRange(aspParams)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDS = New clsDsCleanOutBackfill
                        adp.Fill(clsDS, "CleanOutBackfill")
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed dataset
            Return clsDS

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataSetSort()
#End Region

#Region "Overload for selecting specified records"
    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike. String values use LIKE, other values use "=", and
    ''' there is no ORDER BY.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsCleanOutBackfill
        Try

            ' Create the query statement and parameter lists
            Dim alCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] FROM [CleanOutBackfill]"
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                CheckParameterName(sp.ParameterName)
                ' The runtime type of Value decides LIKE versus "=", so the same column can be
                ' matched either way depending on what value the caller passes.
                If TypeOf (sp.Value) Is String Then
                    alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    alCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            ' Add WHERE clause if required
            If alCriteria.Count > 0 Then
                strSQL &= " WHERE " & Join(alCriteria.ToArray, " AND ")
            End If

            ' Execute SQL command
            Dim clsDS As clsDsCleanOutBackfill
            Using cnSql As New SqlConnection(g_strConnectionString)
                cnSql.Open()
                Using cdm As SqlCommand = New SqlCommand(strSQL, cnSql)
                    cdm.Parameters.AddRange(aspParams)
                    Using adp As SqlDataAdapter = New SqlDataAdapter(cdm)
                        clsDS = New clsDsCleanOutBackfill
                        ' The results go into the "CleanOutBackfill" table of a new typed DataSet,
                        ' as in the other DataSet overloads.
                        adp.Fill(clsDS, "CleanOutBackfill")
                    End Using
                End Using
                cnSql.Close()
            End Using

            ' Return the strongly typed dataset
            Return clsDS

        Catch exThread As Threading.ThreadAbortException
            ' Do not log thread abort exception that happens 
            ' when application closes.
            Throw

        Catch ex As Exception
            ' The caller sees an ApplicationException with the provider's message appended, and
            ' the original exception is kept as InnerException.
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function ' clsDBCleanOutBackfill.GetDataSetLike()
#End Region

#End Region

#End Region
#End Region

End Class
#End Region
