' Reads rows of the StoreLocation table through SqlClient, either into a new dataset over a
' connection opened from g_strConnectionString for that call, or as the first row of a table
' filled over a connection the caller supplies. Filtered variants turn each SqlParameter name into
' a column condition and join the conditions with AND, and the Like variants use a LIKE test for
' string values. Sort variants pass the caller's order text through CheckOrderBy, which throws
' unless every term names a table column, before the text is appended to the query. Failures other
' than a thread abort are rethrown as ApplicationException with the original kept as inner
' exception.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data

Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

Partial Friend NotInheritable Class clsDBStoreLocation

#Region "Public Shared Functions"
    ''' <summary>
    ''' Returns the rows whose columns equal the given parameters, sorted by strOrderBy; with no
    ''' parameters it returns the whole table in that order. The Guid overload of GetDataSetSort is
    ''' chosen instead when the second argument is a Guid.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsStoreLocation

        Try
            ' Collects one condition per parameter; they are joined with AND, so a row must
            ' satisfy all of them.
            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                "[CreatedDate], [ModifiedDate] " & _
                                "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                ' The parameter name without its @ becomes the column name in the query text, so
                ' each name must start with @ and match a column of StoreLocation. This exception
                ' is raised inside the Try, so it reaches the caller wrapped in the outer
                ' ApplicationException.
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                ' For example @StoreCode becomes [StoreCode] = @StoreCode; Trim removes @ from
                ' both ends of the name.
                strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' With no parameters no WHERE is added, so every row is selected. Two parameters
            ' @StoreCode and @Country give WHERE [StoreCode] = @StoreCode AND [Country] =
            ' @Country.
            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            ' The order text goes into the SQL as written, so it is checked first; CheckOrderBy
            ' returns it unchanged or throws, and any throw happens before a connection is opened.
            strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)

            ' A new connection is made for each call and disposed when the Using block ends,
            ' including on the early Return inside it.
            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                ' Opened explicitly here; Fill leaves an already open connection open, and the
                ' Using block closes it.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's own parameter objects are added to this command, so they must
                    ' not belong to another command's parameter collection at the time, or
                    ' AddRange throws.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        ' Fill writes into the table named StoreLocation of the new dataset; an
                        ' empty result still returns the dataset, with no rows in that table.
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown untouched so it is not wrapped like the other errors.
            Throw
        Catch ex As Exception
            ' Any other failure, including the parameter check above, is wrapped with the table
            ' name in the message and the original as inner exception.
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataSet: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows matching the parameters, where string values are compared with LIKE and all
    ''' others with =; with no parameters it returns the whole table. No ORDER BY is added, so row
    ''' order is left to the server.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsStoreLocation
        ' Returns a dataset from the StoreLocation table.
        Try
            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                "[CreatedDate], [ModifiedDate] " & _
                                "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                ' Only a String value gets LIKE, so wildcards such as % and _ in it take effect: a
                ' value "North%" for @StoreName gives [StoreName] LIKE @StoreName. A Guid,
                ' Boolean, date, DBNull or Nothing value is not a String and gets an equality test
                ' instead.
                If TypeOf (sqlParam.Value) Is String Then
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataSet: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataSetLike with the checked ORDER BY of GetDataSetSort.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsStoreLocation
        ' Returns a dataset from the StoreLocation table.
        Try
            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                "[CreatedDate], [ModifiedDate] " & _
                                "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                If TypeOf (sqlParam.Value) Is String Then
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            ' Appended after the WHERE clause, since SQL requires ORDER BY to follow the filter.
            strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataSet: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the row with the given LocationID in a new dataset; an unknown ID yields a dataset
    ''' whose StoreLocation table is empty. GetRecord(Guid) runs the same query.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidLocationID As Guid) As clsDsStoreLocation
        ' Returns a dataset from the StoreLocation table.
        Try

            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                    "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                    "[CreatedDate], [ModifiedDate] " & _
                                    "FROM [StoreLocation] WHERE [LocationID] = @LocationID"

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the parameter type from the Guid, so @LocationID is sent
                    ' as a uniqueidentifier.
                    scCommand.Parameters.AddWithValue("@LocationID", guidLocationID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataSet: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetches by LocationID like GetDataSet(Guid), with the checked sort clause added.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidLocationID As Guid) As clsDsStoreLocation
        ' Returns a dataset from the StoreLocation table.
        Try

            ' CheckOrderBy is evaluated while this string is built, so invalid order text throws
            ' before the connection is made and is wrapped by the Catch below.
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                    "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                    "[CreatedDate], [ModifiedDate] " & _
                                    "FROM [StoreLocation] WHERE [LocationID] = @LocationID" & _
                                    " ORDER BY " + CheckOrderBy(strOrderBy)

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@LocationID", guidLocationID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataSet: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same LocationID query as GetDataSet(Guid); only the text of the wrapped error
    ''' differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidLocationID As Guid) As clsDsStoreLocation

        ' Returns a dataset from the StoreLocation table.
        Try

            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                    "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                    "[CreatedDate], [ModifiedDate] " & _
                                    "FROM [StoreLocation] WHERE [LocationID] = @LocationID"

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@LocationID", guidLocationID)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetRecord: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Each parameter becomes an equality condition; calling it with no arguments passes an empty
    ''' array and so selects every row.
    ''' </summary>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsStoreLocation
        ' Returns a dataset from the StoreLocation table.
        Try
            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                "[CreatedDate], [ModifiedDate] " & _
                                "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetRecord: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same as the parameter overload of GetRecord, except that String values are matched with LIKE
    ''' as in GetDataSetLike.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsStoreLocation
        ' Returns a dataset from the StoreLocation table.
        Try
            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                "[CreatedDate], [ModifiedDate] " & _
                                "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                If TypeOf (sqlParam.Value) Is String Then
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Dim scConnection As New SqlConnection(g_strConnectionString)
            Using (scConnection)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        Dim dsDataSet As New clsDsStoreLocation()
                        sdaDataAdapter.Fill(dsDataSet, "StoreLocation")
                        Return dsDataSet
                    End Using  'sdadapter
                End Using  'sqlcommand
                scConnection.Close()
            End Using  'sqlconnection
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetRecord: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Fills a table over the caller's connection and returns its first row, or Nothing when the
    ''' table is empty. With no WHERE or ORDER BY, which row comes first is up to the server. The
    ''' connection is neither opened nor closed here: Fill opens a closed connection for the
    ''' duration and leaves an open one open.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrStoreLocation
        ' Returns the first datarow from the StoreLocation table.
        Dim drDataRow As clsDrStoreLocation = Nothing

        Try

            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                    "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                    "[CreatedDate], [ModifiedDate] " & _
                                    "FROM [StoreLocation]"

            ' The command runs on scConnection as given; disposing the command does not close the
            ' caller's connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtStoreLocation()
                        ' Without a table name, Fill loads the rows straight into this table.
                        sdaDataAdapter.Fill(dtDataTable)
                        ' Row 0 is read only after the count check, since an empty result has no
                        ' row 0.
                        If dtDataTable.Rows.Count > 0 Then
                            ' CType throws InvalidCastException if the row is not a
                            ' clsDrStoreLocation; that error is wrapped by the Catch below.
                            drDataRow = CType(dtDataTable.Rows(0), clsDrStoreLocation)
                        End If
                    End Using  'datatable
                End Using  'sdadapter
            End Using  'sqlcommand

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataRow: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

        Return (drDataRow)

    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal all the parameters, using the caller's connection,
    ''' or Nothing when none match; with no parameters it behaves like the overload above.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrStoreLocation
        ' Returns the first datarow from the StoreLocation table.
        Dim drDataRow As clsDrStoreLocation = Nothing

        Try

            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                   "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                   "[CreatedDate], [ModifiedDate] " & _
                                   "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters are bound before Fill so each @name in the WHERE text has a value
                ' when the query runs.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtStoreLocation()
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = CType(dtDataTable.Rows(0), clsDrStoreLocation)
                        End If
                    End Using  'datatable
                End Using  'sdadapter
            End Using  'sqlcommand

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataRow: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

        Return (drDataRow)

    End Function

    ''' <summary>
    ''' First-row lookup that uses the LIKE rule for string values; when several rows match, which
    ''' one is returned is not fixed because the query has no ORDER BY.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrStoreLocation
        ' Returns the first datarow from the StoreLocation table.
        Dim drDataRow As clsDrStoreLocation = Nothing

        Try

            Dim strConditions As New List(Of String)
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], " & _
                                   "[State], [PostCode], [Country], [Phone], [IsManufactory], " & _
                                   "[CreatedDate], [ModifiedDate] " & _
                                   "FROM [StoreLocation]"

            For Each sqlParam As SqlParameter In aspParams
                If (Not sqlParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & sqlParam.ParameterName)
                End If
                If TypeOf (sqlParam.Value) Is String Then
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    strConditions.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If strConditions.Count > 0 Then
                strSQL += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtStoreLocation()
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drDataRow = CType(dtDataTable.Rows(0), clsDrStoreLocation)
                        End If
                    End Using  'datatable
                End Using  'sdadapter
            End Using  'sqlcommand

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBStoreLocation.GetDataRow: Error retrieving data " & _
                "from table ""StoreLocation"": " & _
                ex.Message, ex)
        End Try

        Return (drDataRow)

    End Function


#End Region

    ''' <summary>
    ''' Splits the order text on commas into terms and each term on spaces or tabs into words. A
    ''' term passes when it has one word, or two with the second ASC or DESC in any case, and the
    ''' first word, once an enclosing pair of brackets is removed, names a column in any case. The
    ''' first failing term throws; otherwise the input is returned as given.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Accepts only the table's columns, each optionally followed by ASC or DESC.
        Dim strColumns() As String = {"LocationID", "StoreName", "StoreCode", "Address", "State", "PostCode", _
                                      "Country", "Phone", "IsManufactory", "CreatedDate", "ModifiedDate"}

        ' Example: "StoreName DESC, [PostCode]" gives terms "StoreName DESC" and " [PostCode]";
        ' the first has words StoreName and DESC, the second the single word [PostCode], which
        ' becomes PostCode after stripping, so both pass.
        For Each strTerm As String In Split(strOrderBy, ",")
            ' RemoveEmptyEntries lets runs of spaces pass, but an empty term, from an empty string
            ' or a trailing comma as in "StoreName,", has no words and fails the length test.
            Dim strWords() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Three words such as "StoreName ASC DESC", or a second word other than ASC or DESC,
            ' make the term invalid before any column is looked up.
            Dim blnValid As Boolean = (strWords.Length = 1) OrElse _
                (strWords.Length = 2 AndAlso _
                 (String.Equals(strWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                  String.Equals(strWords(1), "DESC", StringComparison.OrdinalIgnoreCase)))

            If blnValid Then
                Dim strColumn As String = strWords(0)
                ' Brackets are stripped only as an enclosing pair around a non-empty name; "[]"
                ' has length 2, stays as it is and matches no column.
                If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then
                    strColumn = strColumn.Substring(1, strColumn.Length - 2)
                End If
                ' Reset so the term passes only if the column loop below finds a match.
                blnValid = False
                For Each strKnown As String In strColumns
                    If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                        blnValid = True
                        Exit For
                    End If
                Next
            End If

            If Not blnValid Then
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The original text is returned rather than a rebuilt one, so accepted spacing, brackets
        ' and letter case reach the SQL unchanged.
        Return strOrderBy
    End Function
End Class
