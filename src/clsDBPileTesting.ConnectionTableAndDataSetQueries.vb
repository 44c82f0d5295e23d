Imports System.Data.SqlClient

Partial Friend Class clsDBPileTesting

#Region "TYPED GET METHODS"

    ''' <summary>
    ''' Returns the PileTesting rows matching every parameter, testing string values with LIKE and
    ''' all others with equality. With no parameters, every row is returned.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlParameter) _
                                                                   As clsDtPileTesting
        Try
            ' Create a list to hold all conditions (for the WHERE clause).
            Dim lstConditions As New List(Of String)

            ' Create the SQL string.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Add each column known to the collection to the conditions list.
            For Each spParam As SqlParameter In aspParams
                ' Each parameter name, minus its "@", doubles as the column name, so "@Zone"
                ' filters [Zone]. A name that is not a PileTesting column fails at the server and
                ' surfaces through the general handler below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                       "Parameter name missing leading '@'. Parameter: " & _
                       spParam.ParameterName)
                End If

                ' If the value is a string, do a LIKE else a direct equality.
                If TypeOf (spParam.Value) Is String Then
                    ' The string is used as the pattern exactly as given; no wildcards are added.
                    ' "P1%" matches pile numbers starting with P1, while "P1" needs the whole
                    ' value to match.
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] LIKE " & spParam.ParameterName)
                Else
                    ' A Nothing or DBNull value is not a String, so it also lands here. Under SQL
                    ' Server's default null handling an equality test against NULL matches no
                    ' rows.
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] = " & spParam.ParameterName)
                End If
            Next

            ' If there were columns added to the conditions, add to SQL.
            If lstConditions.Count > 0 Then
                ' Conditions are joined with AND, so each extra parameter narrows the result.
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Add any parameters used in the SQL statement.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
                    ' Fill the typed data set with records.
                    Dim dt As New clsDtPileTesting
                    ' Fill opens the connection if it is closed and closes it afterwards; an open
                    ' connection is left open. The caller's SqlParameter objects are now held by
                    ' this command's collection, and a SqlParameter can belong to only one
                    ' collection, so the same instances cannot be passed to a later call.
                    adapter.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch s As System.Threading.ThreadAbortException

            ' Rethrown unchanged so a thread abort is not wrapped by the general handler below.
            Throw

        Catch ex As Exception
            ' Every other failure is wrapped here, including a bad parameter name or sort order,
            ' with the original kept as the inner exception.
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same filtering as GetDataTableLike, sorted by strOrderBy, which must name at least one known
    ''' column.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) _
                                                                   As clsDtPileTesting
        Try
            ' Create a list to hold all conditions (for the WHERE clause).
            Dim lstConditions As New List(Of String)

            ' Create the SQL string.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Add each column known to the collection to the conditions list.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                       "Parameter name missing leading '@'. Parameter: " & _
                       spParam.ParameterName)
                End If

                ' If the value is a string, do a LIKE else a direct equality.
                If TypeOf (spParam.Value) Is String Then
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] = " & spParam.ParameterName)
                End If
            Next

            ' If there were columns added to the conditions, add to SQL.
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' CheckedOrderBy runs before any command is created, so a rejected sort order never
            ' reaches the server.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Add any parameters used in the SQL statement.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
                    ' Fill the typed data set with records.
                    Dim dt As New clsDtPileTesting
                    adapter.Fill(dt)
                    Return dt
                End Using
            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets the rows whose PileTestingID equals the given value. An unknown ID gives an empty table
    ''' rather than an error.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
 ByVal guidPileTestingID As Guid) As clsDtPileTesting
        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID"

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Add each parameter to the command object.
                cmdToExecute.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim dt As New clsDtPileTesting
                    adapter.Fill(dt)
                    Return dt

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' As GetDataTable for one ID, with a sort order that CheckedOrderBy must accept.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
          ByVal scConnection As SqlConnection, ByVal guidPileTestingID As Guid) _
                                                              As clsDtPileTesting
        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID " & _
             "ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Add each parameter to the command object.
                cmdToExecute.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim dt As New clsDtPileTesting
                    adapter.Fill(dt)
                    Return dt

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets every PileTesting row into the typed data set.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) _
     As clsDsPileTesting
        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    ' The table name sends the rows into the typed set's PileTesting table.
                    ' Without it, Fill would put them in a table named "Table".
                    adapter.Fill(ds, "PileTesting")
                    Return ds

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets every row, sorted by a sort order that CheckedOrderBy must accept; an empty one throws.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                           ByVal scConnection As SqlConnection) _
                                                    As clsDsPileTesting
        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting] ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the Like methods, every parameter, strings included, is matched by equality, so "%"
    ''' or "_" in a string value is compared literally. With no parameters, every row is returned.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                  ByVal ParamArray aspParams() As SqlParameter) As clsDsPileTesting
        Try
            ' Create a list to hold all conditions (for the WHERE clause).
            Dim lstConditions As New List(Of String)

            ' Create the SQL string.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Add each column known to the collection to the conditions list.
            For Each spParam As SqlParameter In aspParams
                ' The name without "@" is the column name, as in GetDataTableLike.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                       "Parameter name missing leading '@'. Parameter: " & _
                       spParam.ParameterName)
                End If

                ' Add the parameter.
                lstConditions.Add("[" & _
                   spParam.ParameterName.Trim(New Char() {"@"c}) & _
                   "] = " & spParam.ParameterName)
            Next

            ' If there were columns added to the conditions, add to SQL.
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Add any parameters used in the SQL statement.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filtering as in GetDataSet with parameters, plus a sort order that CheckedOrderBy
    ''' must accept.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
                  ByVal ParamArray aspParams() As SqlParameter) As clsDsPileTesting
        Try
            ' Create a list to hold all conditions (for the WHERE clause).
            Dim lstConditions As New List(Of String)

            ' Create the SQL string.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Add each column known to the collection to the conditions list.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                       "Parameter name missing leading '@'. Parameter: " & _
                       spParam.ParameterName)
                End If

                ' Add the parameter.
                lstConditions.Add("[" & _
                   spParam.ParameterName.Trim(New Char() {"@"c}) & _
                   "] = " & spParam.ParameterName)
            Next

            ' If there were columns added to the conditions, add to SQL.
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            ' The sort order is checked before the command is built, so a rejected one never
            ' reaches the server.
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Add any parameters used in the SQL statement.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same rule as GetDataTableLike (LIKE for strings, equality otherwise), returned as a typed
    ''' data set.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                                                   As clsDsPileTesting
        Try
            ' Create a list to hold all conditions (for the WHERE clause).
            Dim lstConditions As New List(Of String)

            ' Create the SQL string.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Add each column known to the collection to the conditions list.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                       "Parameter name missing leading '@'. Parameter: " & _
                       spParam.ParameterName)
                End If

                ' If the value is a string, do a LIKE else a direct equality.
                If TypeOf (spParam.Value) Is String Then
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] = " & spParam.ParameterName)
                End If
            Next

            ' If there were columns added to the conditions, add to SQL.
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Add any parameters used in the SQL statement.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filtering as in GetDataSetLike, plus a sort order that CheckedOrderBy must accept.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) _
                                                                     As clsDsPileTesting
        Try
            ' Create a list to hold all conditions (for the WHERE clause).
            Dim lstConditions As New List(Of String)

            ' Create the SQL string.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting]"

            ' Add each column known to the collection to the conditions list.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                       "Parameter name missing leading '@'. Parameter: " & _
                       spParam.ParameterName)
                End If

                ' If the value is a string, do a LIKE else a direct equality.
                If TypeOf (spParam.Value) Is String Then
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] LIKE " & spParam.ParameterName)
                Else
                    lstConditions.Add("[" & _
                       spParam.ParameterName.Trim(New Char() {"@"c}) & _
                       "] = " & spParam.ParameterName)
                End If
            Next

            ' If there were columns added to the conditions, add to SQL.
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray(), " AND ")
            End If
            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)
                ' Add any parameters used in the SQL statement.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets the rows for one PileTestingID into the data set. An unknown ID leaves its PileTesting
    ''' table empty.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
         ByVal guidPileTestingID As Guid) As clsDsPileTesting
        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID"

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Add each parameter to the command object.
                cmdToExecute.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' As GetDataSet for one ID, with a sort order that CheckedOrderBy must accept.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
          ByVal scConnection As SqlConnection, _
          ByVal guidPileTestingID As Guid) As clsDsPileTesting
        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID " & _
             "ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Add each parameter to the command object.
                cmdToExecute.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query and returns the same kind of result as GetDataSet for one ID; an unknown
    ''' ID gives an empty PileTesting table, not Nothing.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
     ByVal guidPileTestingID As Guid) As clsDsPileTesting

        Try
            ' Create the SQL statement.
            Dim strSQL As String = _
             "SELECT [PileTestingID], [PileNumber], [PileTestingType], " & _
             "[PileTestingTypeName], [CreatedDate], [ModifiedDate], " & _
             "[Zone], [IsActive] FROM [PileTesting] WHERE [PileTestingID] = @PileTestingID"

            ' Create a SqlCommand object for this SQL statement.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Add each parameter to the command object.
                cmdToExecute.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)

                ' Create a SqlDataAdapter for this SQL statement.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

                    ' Fill the typed data set with records.
                    Dim ds As New clsDsPileTesting
                    adapter.Fill(ds, "PileTesting")
                    Return ds

                End Using

            End Using

        Catch s As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception
            ' Wraps failures with the original kept as the inner exception; thread aborts are
            ' rethrown above without wrapping.
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " + ex.Message, ex)
        End Try
    End Function

    ' Accepts only known column names, each optionally followed by ASC or DESC.
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String
        Dim astrColumns() As String = {"PileTestingID", "PileNumber", "PileTestingType", _
            "PileTestingTypeName", "CreatedDate", "ModifiedDate", "Zone", "IsActive"}
        ' A null sort order becomes an empty string, and an empty or blank part has no words. So
        ' Nothing, "" or a trailing comma such as "Zone," all throw, and every Sort method needs
        ' at least one column.
        For Each strPart As String In If(strOrderBy, "").Split(","c)
            ' Words split only on spaces and tabs. "Zone DESC" gives two words, while a third word
            ' ("Zone DESC X") or a line break inside a part makes it fail.
            Dim astrWords() As String = strPart.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim blnValid As Boolean = astrWords.Length = 1 OrElse astrWords.Length = 2
            If blnValid Then
                Dim strColumn As String = astrWords(0)
                ' Only one pair of surrounding brackets is removed. "[Zone]" matches Zone, while
                ' "[]" (length 2) is kept and fails the column test.
                If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                    strColumn = strColumn.Substring(1, strColumn.Length - 2)
                End If
                ' Names are compared without regard to case against the selected columns, so "zone
                ' desc" passes.
                blnValid = Array.Exists(astrColumns, Function(strName) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
                If blnValid AndAlso astrWords.Length = 2 Then
                    blnValid = String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                               String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)
                End If
            End If
            ' The message quotes the whole input, not the failing part. Inside the Get methods
            ' this exception is caught and wrapped again by their general handler.
            If Not blnValid Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        Next
        ' The input is returned as given, not rebuilt, so its case, brackets and spacing reach the
        ' SQL unchanged. For example, "[PileNumber], CreatedDate desc" yields "ORDER BY
        ' [PileNumber], CreatedDate desc".
        Return strOrderBy
    End Function

#End Region

End Class
