' Runs read-only queries against the "StoreLocation" table over SqlClient and returns the results
' as the typed row, table and dataset classes. Every method builds a SELECT of the same eleven
' columns, opens its own connection from g_strConnectionString, fills a new typed container
' through a SqlDataAdapter, and disposes the adapter, command and connection in nested Finally
' blocks, so no connection outlives a call. The parameter-array overloads turn each parameter's
' name into a WHERE condition. Every sort overload passes the caller's text through
' CheckedStoreLocationOrderBy before adding it after ORDER BY. Failures other than a thread abort
' reach the caller as ApplicationException, with the original exception as InnerException.
Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBStoreLocation

#Region "Public Function GetDataRow..."


    ''' <summary>' Get a "StoreLocation" table data row object based on the Identity primary key values of "LocationID".</summary>
    Public Shared Overloads Function GetDataRow(ByVal guidLocationID As System.Guid) As clsDrStoreLocation

        ' Starts as Nothing, so a key with no matching row returns Nothing instead of raising an
        ' error; callers must test the result before using it.
        Dim drData As clsDrStoreLocation = Nothing

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter
        Dim dtStoreLocation As clsDtStoreLocation

        Try
            ' The @LocationID placeholder keeps the Guid out of the SQL text, and it must match
            ' the name passed to AddWithValue below.
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]" & _
                               " WHERE [LocationID] = @LocationID"

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    ' AddWithValue infers the SQL type from the value, so a System.Guid is sent as
                    ' a uniqueidentifier parameter.
                    cmdData.Parameters.AddWithValue("@LocationID", guidLocationID)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()
                        Try
                            ' Fill leaves the connection in the state it found it; it was already
                            ' opened above, so it stays open after Fill, and the explicit Close
                            ' below is still needed.
                            daData.Fill(dtStoreLocation)
                            If dtStoreLocation.Rows.Count > 0 Then
                                ' Only the first row is taken; if more than one row matched, the
                                ' rest are ignored.
                                drData = CType(dtStoreLocation.Rows(0), clsDrStoreLocation)
                            End If

                        Finally
                            ' Runs even when Fill throws, after which the exception continues to
                            ' the outer Catch and is wrapped there.
                            If Not dtStoreLocation Is Nothing Then dtStoreLocation.Dispose()
                        End Try
                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                ' Reached only when nothing above threw; on an exception this Close is skipped and
                ' the Finally below closes the connection by disposing it.
                conData.Close()
            Finally
                ' Runs on every path, including a failed Open, so the connection is released
                ' whether or not the query succeeded.
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown by type, not wrapped, so code further up can still
            ' recognise it as an abort.
            Throw
        Catch ex As System.Exception
            ' Connection, SQL and cast failures all become an ApplicationException. Its message
            ' starts with the method name and its InnerException holds the original, so callers
            ' only need to catch one exception type.
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataRow: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' Nothing when no row matched the key; otherwise the first matched row.
        Return drData

    End Function

#End Region

#Region "Public Function GetDataTable..."


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.</summary>
    Public Shared Function GetDataTable() As clsDtStoreLocation

        ' Returns every row with no WHERE or ORDER BY, so the row order is whatever the server
        ' produces.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    daData = New SqlDataAdapter(cmdData)
                    Try
                        ' A new typed table is made on each call; nothing is cached between calls.
                        dtStoreLocation = New clsDtStoreLocation()

                        ' Fill adds one row per result record; when StoreLocation has no rows, an
                        ' empty table is returned, not Nothing.
                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' The filled table is not disposed here; the caller owns it from this point.
        Return dtStoreLocation

    End Function


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The caller supplies the sort order.</summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtStoreLocation

        ' Same query as GetDataTable() plus a checked ORDER BY. The sort text is validated while
        ' the SQL string is built, before any connection is opened, so a rejected sort order never
        ' reaches the database.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            ' CheckedStoreLocationOrderBy either returns the caller's text unchanged or throws; a
            ' throw lands in this method's Catch and arrives wrapped. For example, "StoreName
            ' DESC" produces "... FROM [StoreLocation] ORDER BY StoreName DESC".
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]" & _
                               " ORDER BY " & CheckedStoreLocationOrderBy(strOrderBy)

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()

                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        Return dtStoreLocation

    End Function


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The caller supplies a variable length list of search parameters.</summary>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtStoreLocation

        ' When this is called with no arguments, ParamArray supplies an empty array, no conditions
        ' are added, and every row is returned.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim lstWHEREConditions As List(Of String)
        Dim sparamCurrent As SqlParameter
        Dim strSQLCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            lstWHEREConditions = New List(Of String)
            strSQLCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
            ' Build the SELECT statement
            For Each sparamCurrent In aspParams
                ' The name must start with '@' because it serves both as the SQL placeholder and,
                ' with the '@' removed, as the column name in the condition.
                If Not sparamCurrent.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the outer Try, so the caller receives it wrapped in a
                    ' second ApplicationException prefixed with the method name. A Nothing entry
                    ' in the array fails on ParameterName and is wrapped the same way.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparamCurrent.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name before it is bracketed. For example,
                ' parameters @State and @Country produce the conditions "[State] = @State" and
                ' "[Country] = @Country".
                lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] = " & sparamCurrent.ParameterName)
            Next

            If lstWHEREConditions.Count > 0 Then
                ' Conditions are joined with AND, so a row must match every parameter; the two
                ' example conditions become "WHERE [State] = @State AND [Country] = @Country".
                ' WHERE is added only when at least one condition exists.
                strSQLCommand = strSQLCommand & " WHERE " & Join(lstWHEREConditions.ToArray, " AND ")
            End If

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                ' The caller's own SqlParameter objects are added to this command's collection
                ' just below. A SqlParameter already held by another command's collection is
                ' rejected when added again, so callers should pass new parameter objects on each
                ' call.
                cmdData = New SqlCommand(strSQLCommand, conData)
                Try
                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()

                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' Empty when no record matches all of the conditions.
        Return dtStoreLocation

    End Function


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The caller supplies a sort order and a variable length list of search parameters.</summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtStoreLocation

        ' Builds the WHERE clause first and appends ORDER BY after it, which is the order SQL
        ' requires for these clauses.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim lstWHEREConditions As List(Of String)
        Dim sparamCurrent As SqlParameter
        Dim strSQLCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            lstWHEREConditions = New List(Of String)
            strSQLCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
            ' Build the SELECT statement
            For Each sparamCurrent In aspParams
                If Not sparamCurrent.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparamCurrent.ParameterName)
                End If
                lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] = " & sparamCurrent.ParameterName)
            Next

            If lstWHEREConditions.Count > 0 Then
                strSQLCommand = strSQLCommand & " WHERE " & Join(lstWHEREConditions.ToArray, " AND ")
            End If

            ' Appended after the optional WHERE, so the clause order stays valid whether or not
            ' parameters were passed; with none, all rows are returned sorted.
            strSQLCommand = strSQLCommand & " ORDER BY " & CheckedStoreLocationOrderBy(strOrderBy)

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSQLCommand, conData)
                Try
                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()
                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        Return dtStoreLocation

    End Function


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The caller supplies the WHERE parameters. A string value is matched with the LIKE operator, in which a percent sign '%' is a wildcard; any other value is matched with an equals operator.</summary>
    Public Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtStoreLocation

        ' Works like the ParamArray GetDataTable overload, except that the operator for each
        ' condition depends on its parameter's value.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim lstWHEREConditions As List(Of String)
        Dim sparamCurrent As SqlParameter
        Dim strSQLCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            lstWHEREConditions = New List(Of String)
            strSQLCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
            ' Build the SELECT statement
            For Each sparamCurrent In aspParams
                If Not sparamCurrent.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparamCurrent.ParameterName)
                End If

                ' The operator is chosen from the runtime type of Value, not from SqlDbType. A
                ' String value such as @StoreName = "North%" produces "[StoreName] LIKE
                ' @StoreName", while a Boolean for @IsManufactory produces "[IsManufactory] =
                ' @IsManufactory". A Nothing or DBNull value is not a String, so it gets "=".
                If TypeOf sparamCurrent.Value Is String Then
                    ' A string with no wildcard still goes through LIKE, which then compares the
                    ' whole value. Under LIKE, the underscore and square brackets are also pattern
                    ' characters, so values containing them can match more than the literal text.
                    lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] LIKE " & sparamCurrent.ParameterName)
                Else
                    lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] = " & sparamCurrent.ParameterName)
                End If
            Next

            ' With no parameters the query has no WHERE clause and returns every row, as in the
            ' equality-only overload.
            If lstWHEREConditions.Count > 0 Then
                strSQLCommand = strSQLCommand & " WHERE " & Join(lstWHEREConditions.ToArray, " AND ")
            End If

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSQLCommand, conData)
                Try
                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()

                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        Return dtStoreLocation

    End Function


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The caller supplies a sort order and the WHERE parameters. A string value is matched with the LIKE operator, in which a percent sign '%' is a wildcard; any other value is matched with an equals operator.</summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtStoreLocation

        ' Combines the LIKE-or-equals conditions of GetDataTableLike with a checked sort order.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim lstWHEREConditions As List(Of String)
        Dim sparamCurrent As SqlParameter
        Dim strSQLCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            lstWHEREConditions = New List(Of String)
            strSQLCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
            ' Build the SELECT statement
            For Each sparamCurrent In aspParams
                If Not sparamCurrent.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparamCurrent.ParameterName)
                End If

                If TypeOf sparamCurrent.Value Is String Then
                    lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] LIKE " & sparamCurrent.ParameterName)
                Else
                    lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] = " & sparamCurrent.ParameterName)
                End If
            Next

            If lstWHEREConditions.Count > 0 Then
                strSQLCommand = strSQLCommand & " WHERE " & Join(lstWHEREConditions.ToArray, " AND ")
            End If

            ' The sort is appended after the mixed LIKE and "=" conditions; a rejected sort order
            ' throws here, before the connection below is opened.
            strSQLCommand = strSQLCommand & " ORDER BY " & CheckedStoreLocationOrderBy(strOrderBy)

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSQLCommand, conData)
                Try
                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()
                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        Return dtStoreLocation

    End Function

#End Region

#Region "Public Function GetDataTable (Partials)..."


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The WHERE conditions are derived from the supplied partial primary key values.</summary>
    Public Shared Function GetDataTable(ByVal guidLocationID As System.Guid) As clsDtStoreLocation

        ' Uses the same WHERE as GetDataRow, but returns all matching rows in a table instead of
        ' only the first. A key with no match gives an empty table rather than Nothing.
        Dim dtStoreLocation As clsDtStoreLocation

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]" & _
                               " WHERE [LocationID] = @LocationID"

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    ' As in GetDataRow, the Guid is sent as a typed parameter under the name used
                    ' in the WHERE text.
                    cmdData.Parameters.AddWithValue("@LocationID", guidLocationID)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()

                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' The caller owns the returned table, which holds zero or more rows for this LocationID.
        Return dtStoreLocation

    End Function


    ''' <summary>' Get a "StoreLocation" table data object. The returned object will contain zero or more rows.' The caller supplies the sort order.' The WHERE conditions are derived from the supplied partial primary key values.</summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidLocationID As System.Guid) As clsDtStoreLocation

        Dim dtStoreLocation As clsDtStoreLocation

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            ' ORDER BY follows the fixed LocationID condition, so it orders only the rows that
            ' share that key. The sort text is checked while this string is built, before the
            ' connection opens.
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]" & _
                               " WHERE [LocationID] = @LocationID" & _
                               " ORDER BY " & CheckedStoreLocationOrderBy(strOrderBy)

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    cmdData.Parameters.AddWithValue("@LocationID", guidLocationID)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dtStoreLocation = New clsDtStoreLocation()

                        daData.Fill(dtStoreLocation)

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' An empty table, not Nothing, when no row has this LocationID.
        Return dtStoreLocation

    End Function

#End Region

#Region "Public Function GetDataSet..."


    ''' <summary>' Get a strongly-typed dataset. The returned object will only contain the "StoreLocation" table.</summary>
    Public Shared Function GetDataSet() As clsDsStoreLocation

        ' Same unfiltered query as GetDataTable(), but the rows are loaded into a new typed
        ' dataset instead of a standalone table.
        Dim dsStoreLocation As clsDsStoreLocation

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dsStoreLocation = New clsDsStoreLocation()

                        ' Fill targets the DataTable named "StoreLocation" inside the dataset, so
                        ' callers read the results through that table of the returned dataset.
                        daData.Fill(dsStoreLocation, "StoreLocation")

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataSet: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' The dataset is not disposed here; the caller owns it.
        Return dsStoreLocation

    End Function


    ''' <summary>' Get a strongly-typed dataset. The returned object will only contain the "StoreLocation" table.' The caller supplies the sort order.</summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsStoreLocation

        Dim dsStoreLocation As clsDsStoreLocation

        Dim strSELECTCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            ' The checked sort text goes straight after ORDER BY. For example, "Country, StoreName
            ' DESC" is accepted as two items and reaches the SQL as typed.
            strSELECTCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]" & _
                               " ORDER BY " & CheckedStoreLocationOrderBy(strOrderBy)

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSELECTCommand, conData)
                Try
                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dsStoreLocation = New clsDsStoreLocation()

                        daData.Fill(dsStoreLocation, "StoreLocation")

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataSet: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        Return dsStoreLocation

    End Function


    ''' <summary>' Get a strongly-typed dataset. The returned object will only contain the "StoreLocation" table.' The caller supplies a variable length list of search parameters.</summary>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsStoreLocation

        Dim dsStoreLocation As clsDsStoreLocation

        Dim lstWHEREConditions As List(Of String)
        Dim sparamCurrent As SqlParameter
        Dim strSQLCommand As String

        Dim conData As SqlConnection
        Dim cmdData As SqlCommand
        Dim daData As SqlDataAdapter

        Try
            lstWHEREConditions = New List(Of String)
            strSQLCommand = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"
            ' Build the SELECT statement
            For Each sparamCurrent In aspParams
                If Not sparamCurrent.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sparamCurrent.ParameterName)
                End If
                ' Conditions here always use "=", even for string values; LIKE matching is
                ' available only through the GetDataTableLike overloads.
                lstWHEREConditions.Add("[" & sparamCurrent.ParameterName.Trim("@"c) & "] = " & sparamCurrent.ParameterName)
            Next

            If lstWHEREConditions.Count > 0 Then
                strSQLCommand = strSQLCommand & " WHERE " & Join(lstWHEREConditions.ToArray, " AND ")
            End If

            conData = New SqlConnection(g_strConnectionString)
            Try
                conData.Open()

                cmdData = New SqlCommand(strSQLCommand, conData)
                Try
                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    daData = New SqlDataAdapter(cmdData)
                    Try
                        dsStoreLocation = New clsDsStoreLocation()

                        ' As in the other dataset methods, the rows are filled into the dataset's
                        ' table named "StoreLocation".
                        daData.Fill(dsStoreLocation, "StoreLocation")

                    Finally
                        If Not daData Is Nothing Then daData.Dispose()
                    End Try
                Finally
                    If Not cmdData Is Nothing Then cmdData.Dispose()
                End Try

                conData.Close()
            Finally
                If Not conData Is Nothing Then conData.Dispose()
            End Try

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataSet: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        Return dsStoreLocation

    End Function


#End Region

#Region "Private Function CheckedStoreLocationOrderBy..."


    ''' <summary>' Accept a sort order only if it is a comma separated list of "StoreLocation" columns, each optionally followed by ASC or DESC.</summary>
    Private Shared Function CheckedStoreLocationOrderBy(ByVal strOrderBy As String) As String

        ' The allowed names are the eleven columns that every query in this class selects; a
        ' column added to those SELECT lists must also be added here before it can be sorted on.
        Dim astrColumns As String() = {"LocationID", "StoreName", "StoreCode", "Address", "State", "PostCode", "Country", "Phone", "IsManufactory", "CreatedDate", "ModifiedDate"}
        Dim strItem As String
        Dim astrTokens As String()
        Dim strColumn As String
        Dim blnKnown As Boolean
        Dim strKnown As String

        ' Nothing, an empty string or whitespace-only text is rejected, since "ORDER BY " with
        ' nothing after it would not be valid SQL.
        If strOrderBy Is Nothing OrElse strOrderBy.Trim().Length = 0 Then
            Throw New System.ApplicationException("Sort order missing.")
        End If

        ' Each comma-separated item is checked on its own. A trailing or doubled comma produces an
        ' empty item, which has no tokens and is rejected below; for example, "StoreName," fails
        ' on its second item.
        For Each strItem In strOrderBy.Split(","c)
            ' Splitting on spaces and tabs with empty entries removed tolerates extra blanks, so "
            ' State   DESC " gives the two tokens "State" and "DESC".
            astrTokens = strItem.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' One token is a bare column and two tokens are a column plus a direction; any other
            ' count, such as "State DESC NULLS", is rejected.
            If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            strColumn = astrTokens(0)
            ' Square brackets are stripped for the lookup only, so "[PostCode]" matches PostCode.
            ' The length test leaves "[]" unchanged, and it then matches no column.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            blnKnown = False
            For Each strKnown In astrColumns
                ' The comparison ignores case, so "storename" and "STORENAME" are both accepted as
                ' StoreName.
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                    blnKnown = True
                End If
            Next
            If Not blnKnown Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' A second token must be ASC or DESC, in any letter case.
            If astrTokens.Length = 2 AndAlso Not (String.Equals(astrTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrTokens(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' The caller's original text is returned rather than a rebuilt one, so brackets, spacing
        ' and case reach the SQL exactly as passed, after every item has been matched against
        ' astrColumns.
        Return strOrderBy

    End Function

#End Region
End Class
