Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBRakeCorrection

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table, sorted by the supplied sorting field, and returns it in a clsDsRakeCorrection instance.
    ''' </summary>
    ''' <returns>Dataset containing the matching rows in the RakeCorrection table.</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection
        Try

            'Prepare the query
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                ' The name keeps its "@" as the SQL placeholder, and SQL Server only treats
                ' "@"-prefixed names as parameters. A name without it is therefore refused
                ' before any SQL is sent.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Each parameter name doubles as the column name. For example, "@PileNumber"
                ' becomes "[PileNumber] = @PileNumber", so every name must match a column of
                ' RakeCorrection. Trim removes "@" from both ends of the name only.
                aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            ' With no parameters there is no WHERE clause and every row is returned. With
            ' several, all conditions must hold.
            If aList.Count > 0 Then
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If
            ' strOrderBy goes into the SQL text as is, not as a parameter. Only a
            ' comma-separated list of the three columns is accepted. Each column may be
            ' bracketed, prefixed by the table name and followed by ASC or DESC, and case is
            ' ignored. "PileNumber DESC, [RakeCorrection].[RakeCorrectionID]" passes. Nothing,
            ' an empty string or any other column name throws.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*(\[?RakeCorrection\]?\.)?\[?(RakeCorrectionID|PileNumber|RakeCorrection)\]?(\s+(ASC|DESC))?\s*(,\s*(\[?RakeCorrection\]?\.)?\[?(RakeCorrectionID|PileNumber|RakeCorrection)\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
                ' This throw sits inside the Try, so callers receive it wrapped by the general
                ' catch below, with this message appended.
                Throw New ApplicationException("Invalid sort field: " & strOrderBy)
            End If
            ' ORDER BY is appended after any WHERE clause because SQL Server requires that
            ' order.
            strSQL &= " ORDER BY " & strOrderBy

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The same SqlParameter objects supply the placeholders named above and their
                ' values, so each name appears once in the SQL and once in the collection.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    ' The table name must match the typed table in clsDsRakeCorrection so the
                    ' rows fill that table rather than a new untyped one. Fill opens a closed
                    ' connection and closes it again afterwards, and leaves an already open
                    ' connection open.
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table, and returns it in a clsDsRakeCorrection instance.
    ''' </summary>
    ''' <returns>Dataset containing the matching rows in the RakeCorrection table.</returns>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        ' Same filter rules as GetDataSet with parameters, except that string values match by
        ' pattern, and no sort is applied.
        Try

            'Prepare the query
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' String values are compared with LIKE, so "%" and "_" in them act as
                ' wildcards. A value of "P1%" matches every pile number starting with P1. Any
                ' other value, including Nothing, is compared with equality.
                If TypeOf (sp.Value) Is String Then
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter,
                ' whether matched by LIKE or by equality.
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table, sorted by the supplied sorting field, and returns it in a clsDsRakeCorrection instance.
    ''' </summary>
    ''' <param name ="strOrderBy">Field to sort the data by.</param>
    ''' <returns>Dataset containing the matching rows in the RakeCorrection table.</returns>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        ' Combines the pattern filter of GetDataSetLike with the sort check of GetDataSetSort.
        Try

            'Prepare the query
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                If TypeOf (sp.Value) Is String Then
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If
            ' Same sort list pattern as GetDataSetSort, checked after the WHERE clause is
            ' built and before ORDER BY is appended.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*(\[?RakeCorrection\]?\.)?\[?(RakeCorrectionID|PileNumber|RakeCorrection)\]?(\s+(ASC|DESC))?\s*(,\s*(\[?RakeCorrection\]?\.)?\[?(RakeCorrectionID|PileNumber|RakeCorrection)\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort field: " & strOrderBy)
            End If
            strSQL &= " ORDER BY " & strOrderBy

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves values from the RakeCorrection table based on a supplied RakeCorrectionID and returns them in a clsDsRakeCorrection object
    ''' </summary>
    ''' <param name="guidRakeCorrectionID">RakeCorrectionID of the rows to be retrieved.</param>
    ''' <returns>A clsDsRakeCorrection object containing the details of the supplied row.</returns>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As System.Guid) As clsDsRakeCorrection

        Try

            ' Only the ID is filtered, so at most the rows carrying that ID are returned. An
            ' ID with no row gives an empty table, not an error.
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue with a Guid sends a uniqueidentifier parameter, so the
                ' comparison is done on the ID type and not on text.
                scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves values from the RakeCorrection table based on a supplied RakeCorrectionID and returns them in a clsDsRakeCorrection object
    ''' </summary>
    ''' <param name="strOrderBy">Field to sort the data by.</param>
    ''' <param name="guidRakeCorrectionID">RakeCorrectionID of the rows to be retrieved.</param>
    ''' <returns>A clsDsRakeCorrection object containing the details of the supplied row.</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As System.Guid) As clsDsRakeCorrection

        Try

            ' The sort list is checked before the SQL is built, using the same pattern as the
            ' parameter-based overloads.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*(\[?RakeCorrection\]?\.)?\[?(RakeCorrectionID|PileNumber|RakeCorrection)\]?(\s+(ASC|DESC))?\s*(,\s*(\[?RakeCorrection\]?\.)?\[?(RakeCorrectionID|PileNumber|RakeCorrection)\]?(\s+(ASC|DESC))?\s*)*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort field: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves values from the RakeCorrection table based on a supplied RakeCorrectionID and returns them in a clsDsRakeCorrection object
    ''' </summary>
    ''' <param name="guidRakeCorrectionID">RakeCorrectionID of the rows to be retrieved.</param>
    ''' <returns>A clsDsRakeCorrection object containing the details of the supplied row.</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As System.Guid) As clsDsRakeCorrection

        Try

            ' Same query and result as GetDataSet with an ID; only the error message prefix
            ' differs.
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table and returns it in a clsDsRakeCorrection instance.
    ''' </summary>
    ''' <returns>Dataset containing the matching rows in the RakeCorrection table.</returns>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            'Prepare the query
            Dim aList As New List(Of String)
            ' Unlike GetRecordLike, every parameter here is matched by equality, string values
            ' included.
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If aList.Count > 0 Then
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table and returns it in a clsDsRakeCorrection instance.
    ''' </summary>
    ''' <returns>Dataset containing the matching rows in the RakeCorrection table.</returns>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            'Prepare the query
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' String values are matched by pattern with LIKE, so "%" and "_" act as
                ' wildcards; other values use equality.
                If TypeOf (sp.Value) Is String Then
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsRakeCorrection
                    sdaAdapter.Fill(ds, "RakeCorrection")
                    Return ds
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table using the supplied transaction and returns the first row
    ''' as a clsDrRakeCorrection instance.
    ''' </summary>
    ''' <returns>The first row of the RakeCorrection table, or Nothing if the table is empty.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBRakeCorrection.clsDrRakeCorrection

        ' Declared outside the Try so the Return after it can reach it. It stays Nothing when
        ' no row is read.
        Dim drData As clsDBRakeCorrection.clsDrRakeCorrection = Nothing
        Try
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            ' When the connection has a pending transaction, SqlClient refuses to run a
            ' command that is not given that transaction. Passing it here lets the read run
            ' inside the caller's unit of work.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New clsDtRakeCorrection
                        sdaAdapter.Fill(dt)
                        ' Without ORDER BY, SQL Server gives no ordering guarantee. When
                        ' several rows are present, which one comes first can vary between
                        ' calls.
                        If dt.Rows.Count > 0 Then
                            ' The cast expects clsDtRakeCorrection to hold clsDrRakeCorrection
                            ' rows. A mismatch would surface as the wrapped exception below.
                            drData = CType(dt.Rows(0), clsDBRakeCorrection.clsDrRakeCorrection)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table using the supplied transaction and command parameters and returns the first row
    ''' as a clsDrRakeCorrection instance.
    ''' </summary>
    ''' <returns>The first matching row, or Nothing if no row matches.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRakeCorrection.clsDrRakeCorrection

        ' Stays Nothing when no row matches, which is the signal callers get for "not found".
        Dim drData As clsDBRakeCorrection.clsDrRakeCorrection = Nothing
        Try

            'Prepare the query
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If aList.Count > 0 Then
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New clsDtRakeCorrection
                        sdaAdapter.Fill(dt)
                        ' Only the first matching row is returned. Without ORDER BY its choice
                        ' among several matches is not fixed.
                        If dt.Rows.Count > 0 Then
                            drData = CType(dt.Rows(0), clsDBRakeCorrection.clsDrRakeCorrection)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table using the supplied transaction and command parameters and returns the first row
    ''' as a clsDrRakeCorrection instance.
    ''' </summary>
    ''' <returns>The first matching row, or Nothing if no row matches.</returns>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRakeCorrection.clsDrRakeCorrection

        ' Stays Nothing when no row matches the filters.
        Dim drData As clsDBRakeCorrection.clsDrRakeCorrection = Nothing
        Try

            'Prepare the query
            Dim aList As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            'Add any parameters
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' String values match by pattern here too, so a value with "%" can match
                ' several rows, and only the first one read is returned.
                If TypeOf (sp.Value) Is String Then
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    aList.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                strSQL &= " WHERE " & Join(aList.ToArray, " AND ")
            End If

            'Run the query
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New clsDtRakeCorrection
                        sdaAdapter.Fill(dt)
                        ' Only the first of possibly several pattern matches is kept.
                        If dt.Rows.Count > 0 Then
                            drData = CType(dt.Rows(0), clsDBRakeCorrection.clsDrRakeCorrection)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Retrieves values from the RakeCorrection table based on a supplied RakeCorrectionID, using the supplied transaction, and returns
    ''' the first row as a clsDrRakeCorrection object.
    ''' </summary>
    ''' <param name="guidRakeCorrectionID">RakeCorrectionID of the rows to be retrieved.</param>
    ''' <returns>The matching row, or Nothing if no row matches.</returns>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As System.Guid) As clsDBRakeCorrection.clsDrRakeCorrection

        ' Stays Nothing when the ID has no row.
        Dim drData As clsDBRakeCorrection.clsDrRakeCorrection = Nothing
        Try
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The ID is passed as a uniqueidentifier parameter, the same as in the dataset
                ' overloads.
                scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New clsDtRakeCorrection
                        sdaAdapter.Fill(dt)
                        ' At most the row carrying this ID is expected, so taking the first
                        ' row returns that row when it exists.
                        If dt.Rows.Count > 0 Then
                            drData = CType(dt.Rows(0), clsDBRakeCorrection.clsDrRakeCorrection)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Retrieves data from the RakeCorrection table using the supplied transaction and returns it in a clsDtRakeCorrection instance.
    ''' </summary>
    ''' <returns>DataTable containing all rows in the RakeCorrection table.</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBRakeCorrection.clsDtRakeCorrection
        ' No filter is applied: every row in RakeCorrection is read within the supplied
        ' transaction.
        Try
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is not disposed here because it is returned; the caller owns
                    ' it from then on.
                    Dim dt As New clsDtRakeCorrection
                    sdaAdapter.Fill(dt)
                    ' The Using blocks dispose the adapter and command after this value is
                    ' taken, so the returned table stays usable.
                    Return dt
                End Using
            End Using

        Catch exThreadAbortException As Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataTable: Error retrieving data from table ""RakeCorrection"": " & exError.Message, exError)
        End Try
    End Function

End Class
