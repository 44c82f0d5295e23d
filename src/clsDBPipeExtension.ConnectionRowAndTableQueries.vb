' Reads rows of the PipeExtension table through shared methods that each build a SELECT of the
' same twelve columns, run it with a SqlDataAdapter on the caller's SqlConnection, and fill a new
' clsDtPipeExtension. The single-record methods return the first filled row as clsDrPipeExtension,
' or Nothing when no row comes back. The table methods return the whole filled table, which is
' empty when nothing matches. Filters come either from a Guid compared with PipeExtensionID or
' from caller SqlParameters whose names, minus the '@', become column names joined with AND; the
' Like variants use LIKE for string values, and the Sort variants append caller text after ORDER
' BY. Every method rethrows ThreadAbortException as it is and wraps any other failure in an
' ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient

'''<summary>
'''The clsDBPipeExtension class is a generated class for accessing, inserting, updating, and deleting
'''data in the table "PipeExtension". 
'''</summary>
Partial Friend NotInheritable Class clsDBPipeExtension

#Region "Getting A Single Record Methods"
    '''<summary>
    '''Gets a single record from the "PipeExtension" table.
    '''</summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrPipeExtension
        ' Stays Nothing unless the query returns at least one row, so callers test the result for
        ' Nothing rather than expecting an exception when nothing is found.
        Dim drData As clsDrPipeExtension = Nothing
        Try
            ' With no WHERE and no ORDER BY, the row returned is simply the first one SQL Server
            ' sends back, and SQL gives no guarantee about which row that is.
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"
            ' Fill opens the connection if it is closed and closes it again afterwards, while an
            ' already open connection is left open, so the caller keeps control of the
            ' connection's state.
            Using dcCommand As New SqlCommand(strSql, scConnection)
                Using daAdapter As New SqlDataAdapter(dcCommand)
                    Using dtTable As New clsDtPipeExtension
                        ' Fill reads every matching row into the table even though only the first
                        ' one is used.
                        daAdapter.Fill(dtTable)

                        ' Zero rows leave drData as Nothing; more than one row is not an error,
                        ' and the extra rows are dropped with the table.
                        If dtTable.Rows.Count > 0 Then
                            ' The cast relies on clsDtPipeExtension creating its rows as
                            ' clsDrPipeExtension, and the row is picked out before the Using block
                            ' disposes the table.
                            drData = CType(dtTable.Rows(0), clsDrPipeExtension)
                        End If
                    End Using
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            ' Any other error, such as a failed connection or invalid SQL, becomes an
            ' ApplicationException whose message names the method and table and whose
            ' InnerException keeps the original; ThreadAbortException is caught first and rethrown
            ' unchanged, so it is never wrapped by this handler.
            Throw New ApplicationException("clsDBPipeExtension.GetDataRow: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return drData
    End Function

    '''<summary>
    '''Gets a single record from the "PipeExtension" table using named parameters
    '''</summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDrPipeExtension
        ' Same single-row lookup as above, but filtered by the caller's parameters, each matched
        ' with = against the column of the same name.
        Dim drData As clsDrPipeExtension = Nothing
        Try
            ' Collects one condition per parameter, in the order the parameters were passed.
            Dim lstWheres As New List(Of String)
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"

            ' Each parameter name must start with '@', and the rest of the name is used as the
            ' column name, so a name that is not a column of PipeExtension makes the query fail
            ' when SQL Server runs it.
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends, so @PipeNumber becomes the condition
                ' [PipeNumber] = @PipeNumber and the value itself never enters the SQL text.
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If (lstWheres.Count > 0) Then
                ' With @PileNumber and @LocationID the query ends in WHERE [PileNumber] =
                ' @PileNumber AND [LocationID] = @LocationID; with no parameters no WHERE is added
                ' and the first row of the whole table comes back.
                strSql &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
            End If

            Using dcCommand As New SqlCommand(strSql, scConnection)
                ' The caller's own SqlParameter objects are attached to this command, and a
                ' SqlParameter can belong to only one parameter collection, so reusing the same
                ' objects in another call can fail.
                dcCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    Using dtTable As New clsDtPipeExtension
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drData = CType(dtTable.Rows(0), clsDrPipeExtension)
                        End If
                    End Using
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataRow: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        ' Returns Nothing when no row meets all the conditions.
        Return drData
    End Function

    '''<summary>
    '''Gets a single record from the "PipeExtension" table using named parameters
    '''This form uses LIKE comparison rather than equals comparison
    '''</summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDrPipeExtension
        ' Behaves like the parameter form of GetDataRow and differs only in how each condition is
        ' written.
        Dim drData As clsDrPipeExtension = Nothing
        Try
            Dim lstWheres As New List(Of String)
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Only parameters whose Value is a String get LIKE, so the caller supplies any
                ' wildcards: @OperatorName with value "Sm%" yields [OperatorName] LIKE
                ' @OperatorName and matches names starting with Sm, while a Guid or number value,
                ' or a Value of Nothing, still gets =.
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If (lstWheres.Count > 0) Then
                strSql &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
            End If

            Using dcCommand As New SqlCommand(strSql, scConnection)
                dcCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    Using dtTable As New clsDtPipeExtension
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drData = CType(dtTable.Rows(0), clsDrPipeExtension)
                        End If
                    End Using
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataRow: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return drData
    End Function

    '''<summary>
    '''Gets a single record from the "PipeExtension" table using a primary key.
    '''</summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
     ByVal guidPipeExtensionID As Guid) As clsDrPipeExtension
        ' Looks up a row by its PipeExtensionID; Nothing means no row has that Guid.
        Dim drData As clsDrPipeExtension = Nothing
        Try
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension] " &
             "WHERE [PipeExtensionID] = @PipeExtensionID"
            Using dcCommand As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers the parameter type from the Guid, so the value is sent as a
                ' uniqueidentifier rather than as text.
                dcCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    Using dtTable As New clsDtPipeExtension
                        daAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drData = CType(dtTable.Rows(0), clsDrPipeExtension)
                        End If
                    End Using
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataRow: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return drData
    End Function

#End Region

#Region "Getting A DataTable Collection Of Records With No Parameters Methods"
    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table.
    '''</summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) _
     As clsDtPipeExtension
        ' Assigned only inside the Try, and every failure leaves by a throw, so the Return below
        ' always gets a filled table, possibly with zero rows.
        Dim dtData As clsDtPipeExtension

        Try
            ' Loads every row of PipeExtension with no filter and no defined order.
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"
            Using dcCommand As New SqlCommand(strSql, scConnection)
                Using daAdapter As New SqlDataAdapter(dcCommand)
                    ' A new table is created on each call, so rows never pile up from earlier
                    ' calls.
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        ' The caller owns the returned table; unlike the temporary table in GetDataRow, it is not
        ' disposed here.
        Return dtData
    End Function

    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table Allows you to supply a custom ORDER BY
    '''</summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) _
        As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            ' strOrderBy is appended to the SQL text as given, for example "[CreatedDate] DESC,
            ' [PipeNumber]". An empty or invalid string makes the query fail, and the caller then
            ' sees the ApplicationException below.
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension] ORDER BY " & strOrderBy
            Using dcCommand As New SqlCommand(strSql, scConnection)
                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return dtData
    End Function

#End Region

#Region "Getting A DataTable Collection Of Records With Parameters Methods"
    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table using named parameters
    '''</summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeExtension
        ' Filtered form of GetDataTable: the WHERE clause is built as in the parameter form of
        ' GetDataRow, but every matching row is returned.
        Dim dtData As clsDtPipeExtension

        Try
            Dim lstWheres As New List(Of String)
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Passing the same name twice declares that SQL parameter twice, and SQL Server
                ' refuses the query.
                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If (lstWheres.Count > 0) Then
                strSql &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
            End If

            Using dcCommand As New SqlCommand(strSql, scConnection)
                ' The names in the SQL text and in the parameter collection match because both
                ' come from the same ParameterName values.
                dcCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        ' An empty table, not Nothing, is returned when no row matches.
        Return dtData
    End Function

    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table Allows you to supply a custom order by
    '''using named parameters
    '''</summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim lstWheres As New List(Of String)
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If (lstWheres.Count > 0) Then
                strSql &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
            End If

            ' ORDER BY has to follow the WHERE clause, so it is added only after all conditions
            ' are joined; @PipeRecordID with strOrderBy "[PipeNumber]" gives WHERE [PipeRecordID]
            ' = @PipeRecordID ORDER BY [PipeNumber].
            strSql &= " ORDER BY " & strOrderBy
            Using dcCommand As New SqlCommand(strSql, scConnection)
                dcCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return dtData
    End Function

#End Region

#Region "Getting A DataTable Collection Of Records With LIKE Parameters Methods"
    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table using named parameters
    '''This form uses LIKE comparison rather than equals comparison
    '''</summary>
    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeExtension
        ' Table form of the LIKE search. String values need their own % or _ wildcards; a string
        ' without them behaves much like an equality match.
        Dim dtData As clsDtPipeExtension

        Try
            Dim lstWheres As New List(Of String)
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice is made for each parameter separately, so one call can mix LIKE on
                ' text columns with = on Guid or numeric columns.
                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If (lstWheres.Count > 0) Then
                strSql &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
            End If

            Using dcCommand As New SqlCommand(strSql, scConnection)
                dcCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return dtData
    End Function

    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table using named parameters
    '''This form uses LIKE comparison rather than equals comparison
    '''</summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim lstWheres As New List(Of String)
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension]"

            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If (lstWheres.Count > 0) Then
                strSql &= " WHERE " & Join(lstWheres.ToArray(), " AND ")
            End If

            ' Sorting applies after the mixed LIKE and = conditions, and with no parameters the
            ' whole table is returned in the requested order.
            strSql &= " ORDER BY " & strOrderBy
            Using dcCommand As New SqlCommand(strSql, scConnection)
                dcCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return dtData
    End Function

#End Region

#Region "Getting A DataTable Collection Of Records With A Parameters Methods"
    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table using a primary key.
    '''</summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
     ByVal guidPipeExtensionID As Guid) As clsDtPipeExtension
        ' Same Guid lookup as the single-row form, but it returns the table; no match gives an
        ' empty table rather than Nothing.
        Dim dtData As clsDtPipeExtension

        Try
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension] " &
             "WHERE [PipeExtensionID] = @PipeExtensionID"
            Using dcCommand As New SqlCommand(strSql, scConnection)
                dcCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    ' Fill adds to the fresh table every row whose PipeExtensionID equals the
                    ' Guid.
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return dtData
    End Function

    '''<summary>
    '''Gets a collection of records from the "PipeExtension" table using a primary key.
    '''</summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
     ByVal guidPipeExtensionID As Guid) As clsDtPipeExtension
        Dim dtData As clsDtPipeExtension

        Try
            Dim strSql As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], " &
             "[LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], " &
             "[FirstPipeNumber] FROM [PipeExtension] " &
             "WHERE [PipeExtensionID] = @PipeExtensionID ORDER BY " & strOrderBy
            Using dcCommand As New SqlCommand(strSql, scConnection)
                ' Without this parameter the @PipeExtensionID in the text would have no value, and
                ' SQL Server would reject the query.
                dcCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)

                Using daAdapter As New SqlDataAdapter(dcCommand)
                    dtData = New clsDtPipeExtension
                    daAdapter.Fill(dtData)
                End Using
            End Using
        Catch excError As System.Threading.ThreadAbortException
            '   do nothing
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataTable: " &
             "Error retrieving data from table ""PipeExtension"": " &
             excError.Message, excError)
        End Try

        Return dtData
    End Function

#End Region

End Class
