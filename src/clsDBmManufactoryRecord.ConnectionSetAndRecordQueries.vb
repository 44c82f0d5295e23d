' Reads rows of the mManufactoryRecord table through ADO.NET, always selecting
' ManufactureRecordID, ConnoteNo and MDRReference. Most methods build a WHERE clause from the
' names of caller-supplied SqlParameters. Values are matched by equality, or by LIKE for string
' values in the Like variants, and the Sort variants append a checked ORDER BY. The GetDataSet and
' GetRecord methods return a typed dataset filled into its mManufactoryRecord table. The
' GetDataRow methods run inside the caller's transaction and return only the first row of a typed
' table. Every method passes thread aborts on unchanged and wraps any other failure in an
' ApplicationException that names the table.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDBmManufactoryRecord

#Region "GetRecord"

    ''' <summary>
    ''' Returns every matching row in a new typed dataset; with no parameters the WHERE clause is
    ''' left off and the whole table comes back.
    ''' </summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmManufactoryRecord
        Try

            ' Holds one condition per parameter; the conditions are ANDed together below.
            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                ' Parameter names double as column names, so a name without its leading @ is
                ' rejected. Because this is thrown inside the Try, the Catch below wraps it again,
                ' and the caller sees it behind the "clsDBmManufactoryRecord.GetDataSet: Error
                ' retrieving data" prefix.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips @ from both ends to give the column name, so "@ConnoteNo" yields
                ' "[ConnoteNo] = @ConnoteNo".
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Two parameters @ConnoteNo and @MDRReference give " WHERE [ConnoteNo] = @ConnoteNo
            ' AND [MDRReference] = @MDRReference"; an empty array leaves the statement unfiltered.
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            Using objCommand As New SqlCommand(strSQL, scConnection)
                ' The same parameter objects whose names built the text are bound here, so each
                ' placeholder in the WHERE clause has a value.
                objCommand.Parameters.AddRange(aspParams)

                ' Fill opens the connection when it is closed and closes it again afterwards; a
                ' connection that is already open is left open.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    ' Rows go into the dataset table named mManufactoryRecord; when nothing
                    ' matches, that table is empty rather than the method returning Nothing.
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on as is instead of being wrapped like other errors.
            Throw
        Catch ex As Exception
            ' Keeps the original exception as InnerException and copies its message into the new
            ' one.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Filters the same way as GetDataSet, then adds an optional ORDER BY taken from the caller's
    ''' text.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmManufactoryRecord
        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            ' Only a list of column names with ASC or DESC passes, so "[ConnoteNo] DESC,
            ' MDRReference" is accepted and anything with a quote, semicolon, dash or other word
            ' is rejected before it reaches the SQL text.
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            ' Order text that passed the check is appended only when it is non-blank; otherwise
            ' rows come back in whatever order the server returns.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy


            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Works like GetDataSet, except that string-valued parameters are matched with LIKE, so the
    ''' caller can put wildcards such as % in the value.
    ''' </summary>
    Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmManufactoryRecord
        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice rests on the runtime type of Value: "ABC%" gives "[ConnoteNo] LIKE
                ' @ConnoteNo", while a Guid, Nothing or DBNull.Value takes the = branch.
                If TypeOf (spParam.Value) Is String Then
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            ' Mixed conditions are still ANDed, for example "[ConnoteNo] LIKE @ConnoteNo AND
            ' [ManufactureRecordID] = @ManufactureRecordID".
            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE matching of GetDataSetLike with the checked ORDER BY of GetDataSetSort.
    ''' </summary>
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmManufactoryRecord
        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf (spParam.Value) Is String Then
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")
            ' Uses the same ORDER BY check as GetDataSetSort; a rejected clause throws before any
            ' command is created.
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidManufactureRecordID As Guid) As clsDsmManufactoryRecord
        Try

            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"

            Using objCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue takes the parameter's SQL type from the Guid it is given.
                objCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Checks the order text first, so a rejected clause fails before the query string is built.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidManufactureRecordID As Guid) As clsDsmManufactoryRecord
        Try

            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"
            ' The ORDER BY is placed after the fixed WHERE clause, the position SQL requires.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Runs the same query and returns the same result as the Guid overload of GetDataSet; only the
    ''' method name in the error message differs.
    ''' </summary>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidManufactureRecordID As Guid) As clsDsmManufactoryRecord
        Try

            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"

            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetRecord: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter-array GetDataSet and returns all matching rows in a dataset, not a
    ''' single record.
    ''' </summary>
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmManufactoryRecord
        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetRecord: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Works like GetDataSetLike: string values are matched with LIKE, others with =, and every
    ''' match is returned.
    ''' </summary>
    Public Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmManufactoryRecord
        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf (spParam.Value) Is String Then
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Dim dsData As New clsDsmManufactoryRecord
                    sdaAdapter.Fill(dsData, "mManufactoryRecord")

                    Return dsData
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetRecord: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Runs on the caller's connection and transaction and returns the first row of the unfiltered
    ''' table, or Nothing when the table is empty.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrmManufactoryRecord
        Dim drRow As clsDrmManufactoryRecord = Nothing

        Try

            ' With no WHERE or ORDER BY, the server decides which row comes first.
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            ' SqlCommand requires the command to carry a connection's open local transaction, so
            ' passing stTransaction lets this run while the caller's transaction is pending.
            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Using tblData As New clsDtmManufactoryRecord
                        ' Fill without a table name loads directly into the typed table.
                        sdaAdapter.Fill(tblData)

                        ' Only the first row is kept; any further rows are dropped.
                        If tblData.Rows.Count > 0 Then drRow = tblData.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
        ' drRow stays Nothing when no row was read, so callers must test for Nothing.
        Return drRow
    End Function

    ''' <summary>
    ''' Builds the same equality WHERE clause as GetDataSet but returns only the first matching row,
    ''' read inside the given transaction.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrmManufactoryRecord
        Dim drRow As clsDrmManufactoryRecord = Nothing

        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Using tblData As New clsDtmManufactoryRecord
                        sdaAdapter.Fill(tblData)

                        ' When several rows match, the first one returned wins; no ORDER BY fixes
                        ' which one that is.
                        If tblData.Rows.Count > 0 Then drRow = tblData.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' LIKE variant of the parameter GetDataRow. It returns the first row whose string columns
    ''' match their patterns and whose other columns equal their values.
    ''' </summary>
    Public Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDrmManufactoryRecord
        Dim drRow As clsDrmManufactoryRecord = Nothing

        Try

            Dim strParams As New Generic.List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf (spParam.Value) Is String Then
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next

            If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray, " AND ")

            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    Using tblData As New clsDtmManufactoryRecord
                        sdaAdapter.Fill(tblData)

                        If tblData.Rows.Count > 0 Then drRow = tblData.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)

        End Try
        ' Nothing means no row matched the patterns and values.
        Return drRow
    End Function

#End Region

End Class
