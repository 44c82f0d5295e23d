Option Strict On
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBmManufactoryRecord


    ''' <summary>
    ''' Returns a data row for the specified Primary Key. If the primary key is
    ''' not found, return a nothing. If more than one row is found, picks the first one found.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="aspParams">Array of SqlParameter objects containing the search criteria.
    ''' </param>
    ''' <returns></returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection,
     ByVal ParamArray aspParams() As SqlParameter) _
     As clsDrmManufactoryRecord

        ' Stays Nothing when no row matches, so callers must test for Nothing rather than expect
        ' an exception.
        Dim drmData As clsDrmManufactoryRecord = Nothing

        Try
            ' Local variables

            Dim lstrWhereColumns As New List(Of String)

            ' Fill matches these columns to the typed table by name. With the adapter's default
            ' schema handling, a column selected here that the table lacks is added to it at run
            ' time.
            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            ' Compose WHERE clause: go through each parameter provided, and add
            ' accordingly.

            For Each spParam As SqlParameter In aspParams

                ' Validate parameter name

                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the caller receives it as the
                    ' InnerException of the ApplicationException built by the general handler
                    ' below.
                    Throw New ApplicationException("Parameter name missing " & _
                     "leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Append to list of search column name/value expression for WHERE clause.

                lstrWhereColumns.Add("[" & _
                 spParam.ParameterName.Trim("@"c) & "] = " & _
                 spParam.ParameterName)

            Next

            ' Append WHERE clause, if any

            If lstrWhereColumns.Count > 0 Then
                ' Each parameter name, minus its '@', is used as the column name, so every
                ' parameter must be named exactly after a column. For example, "@ConnoteNo" gives
                ' "[ConnoteNo] = @ConnoteNo". With no parameters the WHERE clause is left off and
                ' every row in the table is read.
                strSQL &= " WHERE " & Join(lstrWhereColumns.ToArray, _
                 " AND ") ' Product: SELECT.. FROM.. WHERE [col]=@col AND...
            End If


            ' Execute query to get a list of matching rows...

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                ' AddRange attaches the caller's own parameter objects to this command. ADO.NET
                ' lets a SqlParameter belong to only one collection, so reusing the same objects
                ' in a later call can raise "already contained by another SqlParameterCollection".
                ' Build new parameters for each call.
                sqlcmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect), _
                 dtmData As New clsDtmManufactoryRecord

                    ' Fill opens the connection itself if it is closed and closes it again
                    ' afterwards; a connection that was already open is left open.
                    sdaSelect.Fill(dtmData)

                    ' Without an ORDER BY the server returns rows in no fixed order, so when
                    ' several rows match, which one becomes row 0 is not fixed either.
                    If dtmData.Rows.Count > 0 Then
                        ' The cast holds only if clsDtmManufactoryRecord creates its rows as
                        ' clsDrmManufactoryRecord; otherwise it throws and is wrapped below.
                        drmData = CType(dtmData.Rows(0), clsDrmManufactoryRecord)
                    End If

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Caught ahead of the general handler so that a thread abort is passed on unchanged
            ' instead of being wrapped in an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, whether a bad parameter name, a SQL error or a failed cast,
            ' reaches the caller as an ApplicationException with the original exception kept as
            ' InnerException.
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataRow: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return drmData
    End Function

    ''' <summary>
    ''' Returns a data row for the specified Primary Key. If the primary key is
    ''' not found, return a nothing. If more than one row is found, picks the first one found.
    ''' Refer to GetDataTableLike for explanation on LIKE methods.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="aspParams">Array of SqlParameter objects containing the search criteria.
    ''' </param>
    ''' <returns></returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection,
     ByVal ParamArray aspParams() As SqlParameter) _
     As clsDrmManufactoryRecord

        Dim drmData As clsDrmManufactoryRecord = Nothing

        Try
            ' Local variables

            Dim lstrWhereColumns As New List(Of String)

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            ' Compose WHERE clause: go through each parameter provided, and add
            ' accordingly.

            For Each spParam As SqlParameter In aspParams

                ' Validate parameter name

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing " & _
                     "leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Append to list of search column name/value expression for WHERE clause.

                If TypeOf spParam.Value Is String Then
                    ' Only String values are compared with LIKE, and the caller supplies any
                    ' wildcards. For example, "%A12%" matches any value containing A12, while a
                    ' value with no % or _ matches much like =. Any %, _ or [ inside the value is
                    ' read as a pattern character.
                    lstrWhereColumns.Add("[" & _
                    spParam.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParam.ParameterName)
                Else

                    ' Non-string values, such as a Guid, a number or DBNull.Value, keep the plain
                    ' = comparison.
                    lstrWhereColumns.Add("[" & _
                    spParam.ParameterName.Trim("@"c) & "] = " & _
                     spParam.ParameterName)
                End If

            Next

            ' Append WHERE clause, if any

            If lstrWhereColumns.Count > 0 Then
                ' For example, @ConnoteNo = "C1%" and a Guid @ManufactureRecordID give "WHERE
                ' [ConnoteNo] LIKE @ConnoteNo AND [ManufactureRecordID] = @ManufactureRecordID".
                strSQL &= " WHERE " & Join(lstrWhereColumns.ToArray, _
                 " AND ") ' Product: SELECT.. FROM.. WHERE [col]=@col AND...
            End If


            ' Execute query to get a list of matching rows...

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                sqlcmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect), _
                 dtmData As New clsDtmManufactoryRecord

                    sdaSelect.Fill(dtmData)

                    ' This follows the same first-row rule as GetDataRow: a broad pattern can
                    ' match many rows, but only one is returned.
                    If dtmData.Rows.Count > 0 Then
                        drmData = CType(dtmData.Rows(0), clsDrmManufactoryRecord)
                    End If

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataRow: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return drmData
    End Function

    ''' <summary>
    ''' Takes the primary key and returns a corresponding data row.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="guidManufactureRecordID">Identifies the row to return.
    ''' </param>
    ''' <returns>Matching data row.</returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>

    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
    ByVal guidManufactureRecordID As Guid) _
    As clsDrmManufactoryRecord

        ' Returned as Nothing when no row has this key.
        Dim drmData As clsDrmManufactoryRecord = Nothing

        ' The key goes in as a Guid parameter, which AddWithValue maps to uniqueidentifier; the
        ' value never becomes part of the SQL text.
        Try

            ' Local variables

            Dim strSQL As String = "SELECT " & _
            "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
            "FROM [mManufactoryRecord] " & _
            "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Using statements here ensure objects are disposed, even if an error
            ' occurs.

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)

                ' Add parameters to command (from input paramters). Use
                ' .AddWithValue(), to avoid error /* "The SqlParameter is already belongs
                ' to another SqlParameterCollection" */

                sqlcmdSelect.Parameters.AddWithValue("@ManufactureRecordID", _
                guidManufactureRecordID)


                ' Execute query and process results via a data adapter...

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect), _
                 dtmData As New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                    If dtmData.Rows.Count > 0 Then
                        drmData = CType(dtmData.Rows(0), clsDrmManufactoryRecord)
                    End If

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataRow: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return drmData

    End Function

    ''' <summary>
    ''' Returns a strongly typed data table.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <returns>A strongly typed data table object.</returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>

    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtmManufactoryRecord

        Dim dtmData As clsDtmManufactoryRecord
        Try
            ' There is no WHERE clause, so the whole table is read into memory in one call.
            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    ' An empty table, not Nothing, comes back when the table has no rows.
                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        ' Every path either assigns the table before Fill or throws, so this line never returns an
        ' unassigned variable.
        Return dtmData
    End Function

    ''' <summary>
    ''' Returns a strongly typed data table.
    ''' </summary>
    ''' <param name="strOrderBy"> a formatted ORDER BY clause, 
    ''' without the words "ORDER BY".</param>        
    ''' <returns>A strongly typed data table object.</returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection) As clsDtmManufactoryRecord

        Dim dtmData As clsDtmManufactoryRecord

        Try
            ' The check runs before the clause is joined to the SQL, so text the pattern rejects
            ' never reaches the command.
            CheckOrderBy(strOrderBy)

            ' The sort text is joined into the SQL as text because ORDER BY cannot take column
            ' names from parameters. An empty or Nothing value leaves the rows unsorted.
            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
             

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData
    End Function

    ''' <summary>
    ''' Returns a strongly typed data table.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="aspParams">Array of SqlParameter objects containing the search criteria.
    ''' </param>
    ''' <returns></returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection,
      ByVal ParamArray aspParams() As SqlParameter) As clsDtmManufactoryRecord

        ' Local variables

        Dim dtmData As clsDtmManufactoryRecord
        Try
            Dim lstrWhereColumns As New List(Of String)

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            ' Compose WHERE clause: go through each parameter provided, and add
            ' accordingly.

            For Each spParam As SqlParameter In aspParams

                ' Validate parameter name

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing " & _
                     "leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Append to list of search column name/value expression for WHERE clause.

                lstrWhereColumns.Add("[" & _
                 spParam.ParameterName.Trim("@"c) & "] = " & _
                 spParam.ParameterName)

            Next

            ' Append WHERE clause, if any

            If lstrWhereColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhereColumns.ToArray, _
                 " AND ") ' Product: SELECT.. FROM.. WHERE [col]=@col AND...
            End If


            ' Execute query to get a list of matching rows...


            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                sqlcmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)


                    dtmData = New clsDtmManufactoryRecord
                    ' The filter is made only of = tests; GetDataTableLike is the variant that
                    ' matches strings by pattern.
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData
    End Function
    ''' <summary>
    ''' Returns a strongly typed data table.
    ''' </summary>
    ''' <param name="strOrderBy">Name-value pair of columns to sort by (comma separated). eg. "column DESC, column2 ASC"</param>
    ''' <param name="scConnection">An open and valid database connection object.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtmManufactoryRecord

        ' Local variables

        Dim dtmData As clsDtmManufactoryRecord
        Try
            Dim lstrWhereColumns As New List(Of String)

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            ' Compose WHERE clause: go through each parameter provided, and add
            ' accordingly.

            For Each spParam As SqlParameter In aspParams

                ' Validate parameter name

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing " & _
                     "leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Append to list of search column name/value expression for WHERE clause.

                lstrWhereColumns.Add("[" & _
                 spParam.ParameterName.Trim("@"c) & "] = " & _
                 spParam.ParameterName)

            Next

            ' Append WHERE clause, if any

            If lstrWhereColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhereColumns.ToArray, _
                 " AND ") ' Product: SELECT.. FROM.. WHERE [col]=@col AND...
            End If

            ' ORDER BY is appended only after the WHERE clause is complete, because it must come
            ' last in the statement.
            CheckOrderBy(strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Execute query to get a list of matching rows...


            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                sqlcmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)


                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData
    End Function
    ''' <summary>
    ''' Returns a strongly typed data table.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="aspParams">Array of SqlParameter objects containing the search criteria.
    ''' </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
      ByVal ParamArray aspParams() As SqlParameter) _
      As clsDtmManufactoryRecord

        ' Local variables

        Dim dtmData As clsDtmManufactoryRecord

        Try

            Dim lstrWhereColumns As New List(Of String)

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            ' Compose WHERE clause: go through each parameter provided, and add
            ' accordingly.

            For Each spParam As SqlParameter In aspParams

                ' Validate parameter name

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing " & _
                     "leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Append to list of search column name/value expression for WHERE clause.

                If TypeOf spParam.Value Is String Then
                    ' The same LIKE-or-equals rule as GetDataRowLike applies, but every matching
                    ' row is returned, not just the first.
                    lstrWhereColumns.Add("[" & _
                    spParam.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParam.ParameterName)
                Else

                    lstrWhereColumns.Add("[" & _
                    spParam.ParameterName.Trim("@"c) & "] = " & _
                     spParam.ParameterName)
                End If

            Next

            ' Append WHERE clause, if any

            If lstrWhereColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhereColumns.ToArray, _
                 " AND ") ' Product: SELECT.. FROM.. WHERE [col]=@col AND...
            End If


            ' Execute query to get a list of matching rows...

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                sqlcmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData

    End Function
    ''' <summary>
    ''' Returns a strongly typed data table.
    ''' </summary>
    ''' <param name="strOrderBy">Name-value pair of columns to sort by (comma separated). eg. "column DESC, column2 ASC"</param>
    ''' <param name="scConnection">An open and valid database connection object.</param>
    ''' <param name="aspParams">Array of SqlParameter objects containing the search criteria.
    ''' </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
      ByVal ParamArray aspParams() As SqlParameter) _
      As clsDtmManufactoryRecord

        ' Local variables

        Dim dtmData As clsDtmManufactoryRecord

        Try

            Dim lstrWhereColumns As New List(Of String)

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            ' Compose WHERE clause: go through each parameter provided, and add
            ' accordingly.

            For Each spParam As SqlParameter In aspParams

                ' Validate parameter name

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing " & _
                     "leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Append to list of search column name/value expression for WHERE clause.

                If TypeOf spParam.Value Is String Then
                    lstrWhereColumns.Add("[" & _
                    spParam.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParam.ParameterName)
                Else

                    lstrWhereColumns.Add("[" & _
                    spParam.ParameterName.Trim("@"c) & "] = " & _
                     spParam.ParameterName)
                End If

            Next

            ' Append WHERE clause, if any

            If lstrWhereColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrWhereColumns.ToArray, _
                 " AND ") ' Product: SELECT.. FROM.. WHERE [col]=@col AND...
            End If

            ' The order text is checked and appended after the WHERE clause, for the same reasons
            ' as in GetDataTableSort.
            CheckOrderBy(strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Execute query to get a list of matching rows...

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                ' These must be new parameter objects, as in GetDataRow, because each one can join
                ' only one command's collection.
                sqlcmdSelect.Parameters.AddRange(aspParams)

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData

    End Function
    ''' <summary>
    ''' Takes the primary key and returns a corresponding data row.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="guidManufactureRecordID">Identifies the row to return.
    ''' </param>
    ''' <returns>Matching data row.</returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>

    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal guidManufactureRecordID As Guid) _
     As clsDtmManufactoryRecord

        Dim dtmData As clsDtmManufactoryRecord

        Try

            ' Local variables

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord] " & _
             "WHERE [ManufactureRecordID] = @ManufactureRecordID"
            ' Using statements here ensure objects are disposed, even if an error
            ' occurs.

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)

                ' Add parameters to command (from input paramters). Use
                ' .AddWithValue(), to avoid error /* "The SqlParameter is already belongs
                ' to another SqlParameterCollection" */

                sqlcmdSelect.Parameters.AddWithValue("@ManufactureRecordID", _
                 guidManufactureRecordID)

                ' Execute query and process results via a data adapter...

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    ' The result is an empty table, not Nothing, when the key is absent.
                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData

    End Function
    ''' <summary>
    ''' Takes the primary key and returns a corresponding data row.
    ''' </summary>
    ''' <param name="strOrderBy">Name-value pair of columns to sort by (comma separated). eg. "column DESC, column2 ASC"</param>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <param name="guidManufactureRecordID">Identifies the row to return.
    ''' </param>
    ''' <returns>Matching data row.</returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidManufactureRecordID As Guid) As clsDtmManufactoryRecord

        Dim dtmData As clsDtmManufactoryRecord

        Try

            ' Local variables

            CheckOrderBy(strOrderBy)

            ' The sort applies only to the rows sharing this one key value.
            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord] " & _
             "WHERE [ManufactureRecordID] = @ManufactureRecordID"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            ' Using statements here ensure objects are disposed, even if an error
            ' occurs.

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)

                ' Add parameters to command (from input paramters). Use
                ' .AddWithValue(), to avoid error /* "The SqlParameter is already belongs
                ' to another SqlParameterCollection" */

                sqlcmdSelect.Parameters.AddWithValue("@ManufactureRecordID", _
                 guidManufactureRecordID)

                ' Execute query and process results via a data adapter...

                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    dtmData = New clsDtmManufactoryRecord
                    sdaSelect.Fill(dtmData)

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataTable: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dtmData

    End Function
    ''' <summary>
    ''' Returns an untyped data set.
    ''' </summary>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <returns></returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>

    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsmManufactoryRecord

        Dim dsmData As clsDsmManufactoryRecord

        Try
            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    dsmData = New clsDsmManufactoryRecord
                    ' Rows go into the table named mManufactoryRecord, which Fill creates if the
                    ' data set lacks one; without a name, Fill would put them in a table called
                    ' "Table".
                    sdaSelect.Fill(dsmData, "mManufactoryRecord")

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataSet: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dsmData
    End Function
    ''' <summary>
    ''' Returns an untyped data set.
    ''' </summary>
    ''' <param name="strOrderBy">Name-value pair of columns to sort by (comma separated). eg. "column DESC, column2 ASC"</param>
    ''' <param name="scConnection">An open and valid database connection object.
    ''' </param>
    ''' <returns></returns>
    ''' <exception cref="Threading.ThreadAbortException">The thread is closing.
    ''' </exception>
    ''' <exception cref="Exception">An error occurred communicating with the database.
    ''' </exception>

    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsmManufactoryRecord

        Dim dsmData As clsDsmManufactoryRecord

        Try
            CheckOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT " & _
             "[ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
             "FROM [mManufactoryRecord]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using sqlcmdSelect As New SqlCommand(strSQL, scConnection)
                Using sdaSelect As New SqlDataAdapter(sqlcmdSelect)

                    dsmData = New clsDsmManufactoryRecord
                    ' The source table name is the same as in GetDataSet, so both methods fill the
                    ' same table within the data set.
                    sdaSelect.Fill(dsmData, "mManufactoryRecord")

                End Using
            End Using

        Catch thrx As Threading.ThreadAbortException
            ' Don't log here
            Throw
        Catch ex As Exception
            ' Some kind of error occurred
            Throw New ApplicationException("clsDBmManufactoryRecord" & _
             ".GetDataSet: Error retrieving data from table " & _
             """mManufactoryRecord"": " & ex.Message, ex)
        End Try
        Return dsmData
    End Function

    ''' <summary>
    ''' Ensures an ORDER BY clause holds only column names, brackets, dots,
    ''' commas, spaces and sort directions.
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause, without the words "ORDER BY".</param>
    Private Shared Sub CheckOrderBy(ByVal strOrderBy As String)
        ' IsSafeOrderBy allows only a list of column names with ASC or DESC, so quotes,
        ' semicolons, hyphens, parentheses and other words are rejected. For example,
        ' "[ConnoteNo] DESC, MDRReference" passes and "ConnoteNo;x" fails. A Nothing value and
        ' an empty string pass.
        If Not IsSafeOrderBy(strOrderBy) Then
            ' The rejected text is put into the message, and this exception is then wrapped by the
            ' handler below like any other failure.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
    End Sub

End Class
