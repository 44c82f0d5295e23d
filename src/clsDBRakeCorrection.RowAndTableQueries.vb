' Reads rows from the RakeCorrection table and returns them as a single typed row, a typed
' DataTable or a typed DataSet, always selecting the same three columns. Each public method builds
' its SQL text, opens its own connection from g_strConnectionString, fills a new typed table
' through a SqlDataAdapter and disposes the command, adapter and connection before returning. The
' ParamArray overloads turn each SqlParameter's name into an equality (or LIKE) test joined with
' AND, while the Guid overloads filter on RakeCorrectionID alone. Sorted variants pass the
' caller's sort text through BuildOrderBy, which rebuilds it from the table's own column names.
' Every method rethrows a thread abort unchanged and wraps any other failure in an
' ApplicationException that keeps the original as its inner exception.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Guid

Partial Friend NotInheritable Class clsDBRakeCorrection

#Region " SELECT Methods "

#Region " SELECT - Query not required "

#Region " SELECT - QUERY NOT REQUIRED - Returning Single DataRow "

    ''' <summary>
    ''' Returns the first row matching every passed parameter, or Nothing when no row matches;
    ''' called with no parameters it reads the whole table and still returns only its first row.
    ''' Each parameter name must be "@" plus a column name, because that name is reused as the
    ''' column in the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrRakeCorrection

        'Returns one data row

        'Build SELECT command if no query string is passed
        Dim strSQL As String

        ' Stays Nothing unless the fill produces at least one row, so callers must test for
        ' Nothing rather than expect an exception on no match.
        Dim dr As clsDrRakeCorrection = Nothing
        Try

            ' Collects one condition per parameter; these are joined with AND, so a row must
            ' satisfy all of them.
            Dim aList As New List(Of String)()
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            ' An empty ParamArray skips this loop, leaves aList empty and so adds no WHERE clause.
            For Each p As SqlParameter In aspParams
                ' Thrown inside the Try, so the caller sees this wrapped by the outer catch as the
                ' inner exception of a second ApplicationException.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Trim removes "@" from both ends of the name to get the column, so "@PileNumber"
                ' becomes "[PileNumber] = @PileNumber"; the value itself stays in the parameter
                ' and is never written into the SQL text.
                aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            ' Example: parameters @PileNumber and @RakeCorrection give "... FROM [RakeCorrection]
            ' WHERE [PileNumber] = @PileNumber AND [RakeCorrection] = @RakeCorrection".
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            'Create Select query
            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter, dtblTest As clsDtRakeCorrection
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    ' The caller's own SqlParameter objects are attached here, so their names must
                    ' match the placeholders written into strSQL above.
                    cmdSelect.Parameters.AddRange(aspParams)
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        ' The typed table is disposed at the end of this block; the row is taken
                        ' from it first.
                        Using dtblTest
                            da.Fill(dtblTest)  ' Fill DataTable
                            ' With no ORDER BY, which matching row comes first is left to the
                            ' server, so with several matches the row returned is not fixed.
                            If dtblTest.Rows.Count > 0 Then dr = CType(dtblTest.Rows(0), clsDrRakeCorrection)
                        End Using
                    End Using
                End Using
                ' The Using block disposes the connection anyway, including when an exception
                ' skips this Close.
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' A thread abort is passed on as is instead of being wrapped like other errors.
            Throw
        Catch exApp As Exception
            ' Every other failure, including the missing-"@" check and SQL errors, becomes an
            ' ApplicationException whose message names the method and table and carries the
            ' original as InnerException.
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dr

    End Function

    ''' <summary>
    ''' Same as the ParamArray GetDataRow, except that parameters holding String values are compared
    ''' with LIKE, so the caller supplies any % or _ wildcards inside the value.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrRakeCorrection

        'Select query using the LIKE operator instead of = operator

        'Returns one data row

        'Build SELECT command if no query string is passed
        Dim strSQL As String

        Dim dr As clsDrRakeCorrection = Nothing
        Try

            Dim aList As New List(Of String)()
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' The choice depends only on the runtime type of Value: a String value such as
                ' "12%" gives "[PileNumber] LIKE @PileNumber" and matches values starting with 12,
                ' while a value with no wildcard behaves much like equality.
                If TypeOf p.Value Is String Then  'Assume a wildcard query
                    'The Sql Builder puts % in the values not param name. To revert here
                    'would require finding params using reflection
                    aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    ' Non-string values such as numbers or Guids keep the exact equality test.
                    aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            ' Conditions are still combined with AND, so LIKE and equality tests can be mixed in
            ' one query.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            'Create Select query
            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter, dtblTest As clsDtRakeCorrection
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    cmdSelect.Parameters.AddRange(aspParams)
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        Using dtblTest
                            da.Fill(dtblTest)  ' Fill DataTable
                            If dtblTest.Rows.Count > 0 Then dr = CType(dtblTest.Rows(0), clsDrRakeCorrection)
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dr

    End Function

#End Region

#End Region

#Region " SELECT - QUERY REQUIRED - Returning Single DataRow "

    ''' <summary>
    ''' Looks up a row by RakeCorrectionID through a fixed query with one parameter; returns Nothing
    ''' when no row has that ID.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidRakeCorrectionID As Guid) As clsDrRakeCorrection

        'Returns one data row

        Dim dr As clsDrRakeCorrection = Nothing
        Try

            'Select query
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter, dtblTest As clsDtRakeCorrection
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    ' AddWithValue infers the parameter type from the Guid argument, giving a
                    ' uniqueidentifier parameter.
                    cmdSelect.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        Using dtblTest
                            da.Fill(dtblTest)  ' Fill DataTable
                            ' Only the first row of the result is returned even if more than one
                            ' row has the ID.
                            If dtblTest.Rows.Count > 0 Then dr = CType(dtblTest.Rows(0), clsDrRakeCorrection)
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dr

    End Function

#End Region

#Region " SELECT - Returning DataTable "

#Region " SELECT - QUERY NOT REQUIRED - Returning DataTable "

    ''' <summary>
    ''' Returns every row of the table in a new typed table; the caller owns and disposes it, and an
    ''' empty table yields zero rows rather than Nothing.
    ''' </summary>
    Public Shared Function GetDataTable() As clsDtRakeCorrection

        'Select query returning a typed DataTable

        Dim dtblTest As clsDtRakeCorrection
        Try

            'Select query
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        ' The table is created here and not disposed, unlike in GetDataRow,
                        ' because it is handed back to the caller.
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

    ''' <summary>
    ''' Returns all rows sorted by strOrderBy, which must be a comma list of column names each
    ''' optionally followed by ASC or DESC.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtRakeCorrection

        'Select query returning a typed DataTable

        Dim dtblTest As clsDtRakeCorrection
        ' BuildOrderBy runs inside this Try, so an invalid sort expression reaches the caller as
        ' the inner exception of an ApplicationException.
        Try

            'Select query
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter by equality; with no parameters it returns the
    ''' whole table, the same as the overload with no arguments.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        'Select query returning a typed DataTable

        'Build SELECT command if no query string is passed
        Dim strSQL As String

        Dim dtblTest As clsDtRakeCorrection
        Try

            Dim aList As New List(Of String)()
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Example: a single parameter "@RakeCorrectionID" gives "[RakeCorrectionID] =
                ' @RakeCorrectionID".
                aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            'Create Select query
            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    ' Attaches the same parameter objects whose names were used to build the WHERE
                    ' clause, so names and placeholders line up one to one.
                    cmdSelect.Parameters.AddRange(aspParams)
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        ' Returned only when the fill succeeded; any failure leaves the Try through an exception
        ' instead.
        Return dtblTest

    End Function

    ''' <summary>
    ''' Combines the equality filter of GetDataTable with the sort of GetDataTableSort; strOrderBy
    ''' comes first because a ParamArray must be the last parameter.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        'Select query returning a typed DataTable

        'Build SELECT command if no query string is passed
        Dim strSQL As String

        Dim dtblTest As clsDtRakeCorrection
        Try

            Dim aList As New List(Of String)()
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next p

            ' The WHERE clause has to be appended before ORDER BY, which SQL requires to come
            ' after it.
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            ' Example: parameter @PileNumber and sort "rakecorrection desc" give "... WHERE
            ' [PileNumber] = @PileNumber ORDER BY [RakeCorrection] DESC".
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Create Select query
            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    cmdSelect.Parameters.AddRange(aspParams)
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

    ''' <summary>
    ''' DataTable form of GetDataRowLike: String-valued parameters use LIKE, all others use
    ''' equality, and every match is returned instead of only the first.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        'Select query using the LIKE operator instead of = operator

        'Returns a datatable

        'Build SELECT command if no query string is passed
        Dim strSQL As String

        Dim dtblTest As clsDtRakeCorrection
        Try

            Dim aList As New List(Of String)()
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' A String value of "A%" matches values starting with A; the % is part of the
                ' parameter value, not of the SQL text built here.
                If TypeOf p.Value Is String Then  'Assume a wildcard query
                    'The Sql Builder puts % in the values not param name. To revert here
                    'would require finding params using reflection
                    aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            'Create Select query
            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    cmdSelect.Parameters.AddRange(aspParams)
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

    ''' <summary>
    ''' Like GetDataTableLike, with the rows ordered by the list BuildOrderBy rebuilds from
    ''' strOrderBy.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtRakeCorrection

        'Select query using the LIKE operator instead of = operator

        'Returns a datatable

        'Build SELECT command if no query string is passed
        Dim strSQL As String

        Dim dtblTest As clsDtRakeCorrection
        Try

            Dim aList As New List(Of String)()
            strSQL = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                If TypeOf p.Value Is String Then  'Assume a wildcard query
                    'The Sql Builder puts % in the values not param name. To revert here
                    'would require finding params using reflection
                    aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next p

            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            ' The sort is added after the WHERE clause whether or not any parameters were passed.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Create Select query
            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    cmdSelect.Parameters.AddRange(aspParams)
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

#End Region

#Region " SELECT - QUERY REQUIRED - Returning DataTable "

    ''' <summary>
    ''' Returns the rows whose RakeCorrectionID equals the given Guid as a typed table, which is
    ''' empty rather than Nothing when there is no match.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal guidRakeCorrectionID As Guid) As clsDtRakeCorrection

        'Select query returning a typed DataTable

        Dim dtblTest As clsDtRakeCorrection
        Try

            'Select query
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    ' The placeholder name in the fixed SQL and the name added here must stay
                    ' identical.
                    cmdSelect.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

    ''' <summary>
    ''' Filters on RakeCorrectionID and sorts the result with the rebuilt ORDER BY list; the whole
    ''' SQL text, sort included, is built inside the Try.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidRakeCorrectionID As Guid) As clsDtRakeCorrection

        'Select query returning a typed DataTable

        Dim dtblTest As clsDtRakeCorrection
        Try

            'Select query
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    cmdSelect.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dtblTest = New clsDtRakeCorrection ' DataTable must be type-safe.
                        da.Fill(dtblTest)  ' Fill DataTable
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dtblTest

    End Function

#End Region

#End Region

#Region " SELECT - Returning DataSet "

    ''' <summary>
    ''' Returns all rows inside a new typed DataSet instead of a standalone table; the caller owns
    ''' the DataSet.
    ''' </summary>
    Public Shared Function GetDataSet() As clsDsRakeCorrection

        'Select query returning a typed Dataset

        Dim dssTest As clsDsRakeCorrection
        Try

            'Select query
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            Using cnn As New SqlConnection(g_strConnectionString)
                Dim cmdSelect As SqlCommand, da As SqlDataAdapter
                cnn.Open()
                cmdSelect = New SqlCommand(strSQL, cnn)
                Using cmdSelect
                    da = New SqlDataAdapter(cmdSelect)
                    Using da
                        dssTest = New clsDsRakeCorrection()
                        ' Fill uses "RakeCorrection" as the table name, so the rows land in the
                        ' DataSet table of that name, and the adapter adds such a table if the
                        ' DataSet has none.
                        da.Fill(dssTest, "RakeCorrection") ' Fill Dataset - Table name = "RakeCorrection"
                    End Using
                End Using
                cnn.Close()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & exApp.Message, exApp)
        End Try

        Return dssTest

    End Function

#End Region

#End Region

    ''' <summary>
    ''' Turns caller sort text into an ORDER BY list that holds only this table's three column names
    ''' in bracketed form plus ASC or DESC, and throws ArgumentException for anything else.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        'Rebuilds a sort list from the table's own column names and ASC/DESC only

        Dim astrColumns() As String = {"RakeCorrectionID", "PileNumber", "RakeCorrection"}
        ' Holds one rebuilt sort item per comma-separated entry, in the caller's order.
        Dim aList As New List(Of String)()

        ' An empty string splits into one empty entry, which the length check below rejects, so an
        ' empty sort is never accepted.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Splitting on spaces and tabs with empty entries dropped makes "PileNumber   DESC"
            ' and "PileNumber\tDESC" both give two parts.
            Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts (an empty entry such as in "PileNumber,,RakeCorrection") or more than two
            ' parts (such as "PileNumber DESC extra") reject the whole expression.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' Removes one surrounding pair of brackets, so "[PileNumber]" is matched as
            ' PileNumber; "[]" strips to an empty name, which then fails the lookup below.
            If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strName As String = strColumn
            ' The match ignores case but returns the spelling from astrColumns, so "pilenumber"
            ' becomes PileNumber and the caller's own text never reaches the SQL.
            Dim strMatch As String = Array.Find(astrColumns, Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid sort column: " & strColumn)
            End If

            ' Example: "pilenumber desc" becomes "[PileNumber] DESC" and "[RakeCorrectionID]"
            ' becomes "[RakeCorrectionID]".
            Dim strSortItem As String = "[" & strMatch & "]"
            ' A single part adds no direction, leaving the server's default ascending order.
            If astrParts.Length = 2 Then
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                ' The direction is uppercased first, so "desc" and "Desc" are accepted and written
                ' as DESC.
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
                strSortItem &= " " & strDirection
            End If

            aList.Add(strSortItem)
        Next strItem

        ' Example: "pilenumber desc, [RakeCorrectionID]" returns "[PileNumber] DESC,
        ' [RakeCorrectionID]", which callers append after " ORDER BY ".
        Return Join(aList.ToArray, ", ")

    End Function

End Class
