' Reads rows of the PipeExtension table through a connection and transaction supplied by the
' caller, and returns them as a single typed row, a typed table or a typed data set. Each method
' builds one SELECT over the same twelve columns and may add a WHERE clause. That clause is built
' either from the caller's SqlParameter names or from a fixed PipeExtensionID test, and an ORDER
' BY string from the caller may follow it. The Like variants compare String-valued parameters with
' LIKE and every other parameter with "=". The methods share no state. Each error other than
' ThreadAbortException is wrapped in an ApplicationException that keeps the original error as its
' inner exception.
Option Strict On
Option Explicit On

Partial Friend NotInheritable Class clsDBPipeExtension

#Region "Data Readers"

#Region "Single Row"

    Public Overloads Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrPipeExtension
        ' Stays Nothing unless the fill yields at least one row, so callers must test for Nothing
        ' before using the result.
        Dim drData As clsDrPipeExtension = Nothing

        Try
            Dim asWhere As List(Of String) = New List(Of String)
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                ' Throws before any SQL is sent. Because this throw is inside the Try, the outer
                ' Catch wraps it again, so the caller sees an ApplicationException whose inner
                ' exception holds this message.
                If (Not spParam.ParameterName.StartsWith("@")) Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' The column name is taken from the parameter name, so each name must match a
                ' column exactly. Trim removes "@" from both ends, so "@PipeNumber" becomes
                ' "[PipeNumber] = @PipeNumber".
                asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next spParam

            ' Conditions are joined with AND, so a row must satisfy all of them. An empty list
            ' adds nothing and selects the whole table.
            If asWhere.Count > 0 Then strSQL += " WHERE " + Join(asWhere.ToArray, " AND ")

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects are attached to this command. ADO.NET refuses
                ' a parameter that another command's collection already holds, so build new
                ' parameters for each call.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As clsDtPipeExtension = New clsDtPipeExtension
                        sdaAdapter.Fill(dtData)
                        ' Only the first row is kept, and it is cast to the typed row class that
                        ' the typed table produces.
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrPipeExtension)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetDataRow, except that a String value is matched with
    ''' LIKE. The caller puts any wildcards in the value itself: "P-1%" matches "P-100" and "P-12".
    ''' Returns the first match or Nothing.
    ''' </summary>
    Public Overloads Shared Function GetDataRowLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrPipeExtension
        Dim drData As clsDrPipeExtension = Nothing

        Try
            Dim asWhere As List(Of String) = New List(Of String)
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' The choice depends on the runtime type of Value, not on SqlDbType. A parameter
                ' whose Value is Nothing, DBNull, a number or a Guid is compared with "=".
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then strSQL += " WHERE " + Join(asWhere.ToArray, " AND ")

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' As in GetDataRow, these parameter objects become owned by this command, so they
                ' cannot be passed to a second command.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As clsDtPipeExtension = New clsDtPipeExtension
                        sdaAdapter.Fill(dtData)
                        ' When several rows match the patterns, which row comes first depends on
                        ' the server, because no ORDER BY is added.
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrPipeExtension)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapping works the same way as in GetDataRow, and the original error is kept as the
            ' inner exception.
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Looks up one row by its PipeExtensionID and returns it, or Nothing when no row has that
    ''' value.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidPipeExtensionID As System.Guid) As clsDrPipeExtension
        Dim drData As clsDrPipeExtension = Nothing

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid argument, so the comparison is
                ' made as a uniqueidentifier.
                scCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    Using dtData As clsDtPipeExtension = New clsDtPipeExtension
                        sdaAdapter.Fill(dtData)
                        ' If more than one row shared the id, only the first row returned would be
                        ' kept.
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrPipeExtension)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return drData
    End Function
#End Region

#Region "DataTable"
    ''' <summary>
    ''' Returns every row of the table in server order. An empty table gives an empty typed table
    ''' rather than Nothing.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    ' The table is created inside the Try, so a failed fill throws instead of
                    ' returning a partly filled table.
                    dtData = New clsDtPipeExtension
                    ' Fill opens the connection if it is closed and closes it again afterwards.
                    ' When a transaction is passed, the connection must already be open and belong
                    ' to that transaction.
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Takes strOrderBy as the first argument, unlike the other overloads. The string is appended
    ''' verbatim as SQL text, so it must be a complete ORDER BY list such as "[PileNumber],
    ''' [PipeNumber] DESC". An empty string leaves a bare "ORDER BY", which the server rejects; that
    ''' error surfaces as an ApplicationException.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] ORDER BY " + strOrderBy

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function


    Public Overloads Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim asWhere As List(Of String) = New List(Of String)
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                ' The same name check as in GetDataRow, and it is wrapped by the outer Catch in
                ' the same way.
                If (Not spParam.ParameterName.StartsWith("@")) Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next spParam

            If asWhere.Count > 0 Then strSQL += " WHERE " + Join(asWhere.ToArray, " AND ")

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    ' No matching rows leaves the new typed table empty, so the result is never
                    ' Nothing when the call succeeds.
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim asWhere As List(Of String) = New List(Of String)
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next spParam

            If asWhere.Count > 0 Then strSQL += " WHERE " + Join(asWhere.ToArray, " AND ")
            ' This is appended after the WHERE clause because SQL requires WHERE to come before
            ' ORDER BY. It is appended even when there is no filter, so strOrderBy must always be
            ' a valid ORDER BY list.
            strSQL += " ORDER BY " + strOrderBy

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

    Public Overloads Shared Function GetDataTableLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim asWhere As List(Of String) = New List(Of String)
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' A String value without wildcards still goes through LIKE, so characters such as
                ' "%", "_" or "[" in that value act as patterns rather than as literal text.
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then strSQL += " WHERE " + Join(asWhere.ToArray, " AND ")

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    ' Fill adds the matching rows to the new typed table, which is returned empty
                    ' when nothing matches.
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Works like GetDataTableLike, then appends strOrderBy verbatim after the WHERE clause.
    ''' </summary>
    Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim asWhere As List(Of String) = New List(Of String)
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' Pattern matching is used only when the value is a String at run time, the same
                ' rule as in GetDataTableLike.
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    asWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next spParam

            If asWhere.Count > 0 Then strSQL += " WHERE " + Join(asWhere.ToArray, " AND ")
            ' Runs after the WHERE clause is built, for the same ordering reason as in
            ' GetDataTableSort. An empty strOrderBy makes the query fail.
            strSQL += " ORDER BY " + strOrderBy

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a typed table holding the row or rows whose PipeExtensionID equals the Guid, or an
    ''' empty table when none does.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidPipeExtensionID As System.Guid) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The single parameter is created here, so this overload has no name check and no
                ' parameter-ownership concern.
                scCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Filters by PipeExtensionID and then sorts by strOrderBy. The sort only changes the result
    ''' when several rows share the id. An empty strOrderBy still makes the query fail.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal guidPipeExtensionID As System.Guid) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            ' Unlike the ParamArray overloads, the WHERE clause here is fixed, and ORDER BY is
            ' written directly after it in the same literal.
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID ORDER BY " + strOrderBy

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dtData = New clsDtPipeExtension
                    sdaAdapter.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataTable: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        Return dtData
    End Function

#End Region

#Region "DataSet"
    ''' <summary>
    ''' Fills a typed data set with every row of PipeExtension in server order. An empty table
    ''' leaves the set with no rows in that table.
    ''' </summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As clsDsPipeExtension
        Dim dsData As clsDsPipeExtension

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"

            Using scCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As System.Data.SqlClient.SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter(scCommand)
                    dsData = New clsDsPipeExtension
                    ' Passing the name "PipeExtension" makes Fill load the rows into the set's
                    ' table of that name, and Fill creates that table if the set has none by that
                    ' name.
                    sdaAdapter.Fill(dsData, "PipeExtension")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " + ex.Message, ex)
        End Try

        ' The caller owns the returned data set; on failure the method throws instead of returning
        ' a partly filled set.
        Return dsData
    End Function

#End Region

#End Region

End Class
