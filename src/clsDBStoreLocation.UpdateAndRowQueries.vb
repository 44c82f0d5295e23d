' Writes and reads rows of the StoreLocation table through ADO.NET SqlClient commands. The six
' Update overloads form three pairs: one pair opens its own connection from g_strConnectionString,
' one runs on a connection the caller supplies, and one also enlists the caller's SqlTransaction.
' Within each pair, one form rewrites every non-key column and the other sets only the columns
' named by the SqlParameter objects passed in. The three row readers fill a clsDtStoreLocation and
' hand back its first row, using no filter, exact-value filters or LIKE patterns; every method
' rethrows ThreadAbortException untouched and wraps any other failure in an ApplicationException
' whose message names the table and keeps the original as InnerException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBStoreLocation

    ''' <summary>
    ''' Updates a record in the "StoreLocation" table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal guidLocationID As System.Guid, ByVal strStoreName As String, _
    ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, _
    ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, _
    ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of Date), _
    ByVal dtModifiedDate As Nullable(Of Date))

        ' Full-row update that uses its own connection. Every column except the key is
        ' overwritten, so a caller that wants to keep an existing value must pass it back in.
        ' Passing Nothing for StoreCode through ModifiedDate stores NULL rather than leaving that
        ' column alone. The row is chosen by guidLocationID.
        Try
            ' The SQL text is fixed and every value travels as a typed parameter, so the shape of
            ' the statement does not depend on the arguments.
            Dim strSql As String = "UPDATE [StoreLocation] SET [StoreName] = @StoreName, [StoreCode] = @StoreCode, " & _
            "[Address] = @Address, [State] = @State, [PostCode] = @PostCode, [Country] = @Country, [Phone] = @Phone, " & _
            "[IsManufactory] = @IsManufactory, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [LocationID] = @LocationID"

            ' The connection is opened here and disposed by Using, so it lives only for this one
            ' statement; use the overloads that take a connection to run several statements on one
            ' connection.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The key is typed UniqueIdentifier so the Guid is matched in the WHERE
                    ' clause; the order of parameters in the collection does not matter because
                    ' SqlClient binds them by name.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                    ' ADO.NET treats a parameter whose Value is Nothing as not supplied, and the
                    ' server then rejects the statement, so each optional argument is mapped to
                    ' DBNull.Value, which sends SQL NULL. For example, strStoreCode = Nothing
                    ' stores NULL in StoreCode, while an empty string stores an empty string.
                    If strStoreCode Is Nothing Then
                        scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                    End If
                    If strAddress Is Nothing Then
                        scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                    End If
                    If strState Is Nothing Then
                        scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                    End If
                    If strPostCode Is Nothing Then
                        ' PostCode is sent as NChar, the fixed-length Unicode type, unlike the
                        ' NVarChar columns around it.
                        scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                    End If
                    If strCountry Is Nothing Then
                        scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                    End If
                    If strPhone Is Nothing Then
                        scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                    End If
                    ' Is Nothing on a Nullable(Of Boolean) is true when it holds no value;
                    ' otherwise the assignment boxes the underlying Boolean, so True and False
                    ' reach the Bit column as 1 and 0.
                    If blnIsManufactory Is Nothing Then
                        scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                    End If
                    ' SqlDbType.DateTime is SQL Server's datetime type, whose range begins in the
                    ' year 1753. A Date earlier than that, such as Date.MinValue, fails at
                    ' execution and is wrapped by the Catch below.
                    If dtCreatedDate Is Nothing Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate Is Nothing Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' The affected-row count is discarded, so an ID that matches no row raises no
                    ' error and the caller cannot tell from this method whether anything changed.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch thx As Threading.ThreadAbortException
            ' The exception is rethrown unwrapped so that thread aborts are not disguised as data
            ' errors by the general handler below. This Catch must stay before Catch ex As
            ' Exception, because the first matching Catch wins.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.Update: Error updating record in table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "StoreLocation" table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal guidLocationID As System.Guid, ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter)

        ' Partial update: only the columns whose SqlParameter objects are passed are changed, and
        ' the rest keep their values. Each parameter's name without the '@' must be exactly a
        ' column of StoreLocation, and its Value must already be set, using DBNull.Value for NULL.
        ' At least one parameter is required; with none, the SET list is empty and the statement
        ' fails to parse.
        Try
            Dim lstSetValues As New List(Of String)
            Dim spParam As Data.SqlClient.SqlParameter
            For Each spParam In aspParams
                ' A name without '@' would produce a column reference with no matching
                ' placeholder, so it is rejected before any connection is opened. Because this
                ' throw sits inside Try, it reaches the caller wrapped a second time by the Catch
                ' below.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each name becomes one assignment: '@Phone' becomes '[Phone] = @Phone'. The
                ' column is taken from the name, and the value is bound through the same
                ' placeholder.
                lstSetValues.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' For example, parameters @Phone and @Country give UPDATE [StoreLocation] SET [Phone]
            ' = @Phone, [Country] = @Country WHERE [LocationID] = @LocationID.
            Dim strSql As String = "UPDATE [StoreLocation] SET " & String.Join(", ", lstSetValues.ToArray) & " WHERE [LocationID] = @LocationID"

            Using scConnection As New Data.SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New Data.SqlClient.SqlCommand(strSql, scConnection)
                    ' This method adds the key parameter itself, so callers pass only the columns
                    ' to change.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' AddRange attaches the caller's own SqlParameter objects. SqlClient refuses,
                    ' with an ArgumentException, a parameter already held by another
                    ' SqlParameterCollection, so reusing the same objects in a later call can
                    ' fail; build new ones for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.Update: Error updating record in table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Updates a record in the "StoreLocation" table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidLocationID As System.Guid, ByVal strStoreName As String, _
    ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, _
    ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, _
    ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of Date), _
    ByVal dtModifiedDate As Nullable(Of Date))

        ' Same full-row update as the first overload, but on the caller's connection. The caller
        ' owns that connection and must open it beforehand, and it stays open afterwards, because
        ' this method neither opens nor closes it. If the connection has a pending local
        ' transaction, SqlClient rejects a command that does not carry it, so use the overload
        ' that takes the SqlTransaction in that case.
        Try
            Dim strSql As String = "UPDATE [StoreLocation] SET [StoreName] = @StoreName, [StoreCode] = @StoreCode, " & _
            "[Address] = @Address, [State] = @State, [PostCode] = @PostCode, [Country] = @Country, [Phone] = @Phone, " & _
            "[IsManufactory] = @IsManufactory, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [LocationID] = @LocationID"

            ' Only the command is disposed here; the connection outlives the call.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                If strStoreCode Is Nothing Then
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                End If
                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strPostCode Is Nothing Then
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                End If
                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPhone Is Nothing Then
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                End If
                If blnIsManufactory Is Nothing Then
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.Update: Error updating record in table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "StoreLocation" table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal scConnection As Data.SqlClient.SqlConnection, ByVal guidLocationID As System.Guid, ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter)

        ' Partial update on the caller's already-open connection. The naming rules and the
        ' one-parameter minimum are the same as for the partial update that opens its own
        ' connection, and the connection is left open afterwards.
        Try
            Dim lstSetValues As New List(Of String)
            Dim spParam As Data.SqlClient.SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstSetValues.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSql As String = "UPDATE [StoreLocation] SET " & String.Join(", ", lstSetValues.ToArray) & " WHERE [LocationID] = @LocationID"

            Using scCommand As New Data.SqlClient.SqlCommand(strSql, scConnection)
                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.Update: Error updating record in table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "StoreLocation" table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidLocationID As System.Guid, ByVal strStoreName As String, _
    ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, _
    ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, _
    ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of Date), _
    ByVal dtModifiedDate As Nullable(Of Date))

        ' Full-row update enlisted in the caller's transaction. The connection must be the open
        ' one the transaction was started on. The change becomes permanent only when the caller
        ' commits, and a rollback undoes it. A failure here does not roll back by itself, so the
        ' caller decides what happens to the transaction after catching the ApplicationException.
        Try
            Dim strSql As String = "UPDATE [StoreLocation] SET [StoreName] = @StoreName, [StoreCode] = @StoreCode, " & _
            "[Address] = @Address, [State] = @State, [PostCode] = @PostCode, [Country] = @Country, [Phone] = @Phone, " & _
            "[IsManufactory] = @IsManufactory, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [LocationID] = @LocationID"

            ' Passing the transaction to the command is what enlists it. SqlClient will not run a
            ' command on a connection with a pending transaction unless the command carries that
            ' transaction.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                If strStoreCode Is Nothing Then
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                End If
                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strPostCode Is Nothing Then
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                End If
                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPhone Is Nothing Then
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                End If
                If blnIsManufactory Is Nothing Then
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                End If
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.ExecuteNonQuery()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.Update: Error updating record in table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the "StoreLocation" table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal scConnection As Data.SqlClient.SqlConnection, ByVal stTransaction As Data.SqlClient.SqlTransaction, ByVal guidLocationID As System.Guid, ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter)

        ' Partial update inside the caller's transaction. It combines the column-list building of
        ' the other partial updates with the transaction enlistment of the previous overload, and
        ' the same naming rules apply.
        Try
            Dim lstSetValues As New List(Of String)
            Dim spParam As Data.SqlClient.SqlParameter
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstSetValues.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            Dim strSql As String = "UPDATE [StoreLocation] SET " & String.Join(", ", lstSetValues.ToArray) & " WHERE [LocationID] = @LocationID"

            Using scCommand As New Data.SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.Update: Error updating record in table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the first row of the whole table as a typed clsDrStoreLocation, or Nothing when the
    ''' table is empty. With no WHERE or ORDER BY, the server decides which row comes first and it
    ''' can differ between calls, so the result is predictable only when the table holds at most one
    ''' row.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrStoreLocation
        Dim drStoreLocation As clsDrStoreLocation = Nothing

        Try
            ' The column list is spelled out so that Fill maps each result column by name into the
            ' typed table.
            Dim strSql As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], " & _
            "[Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    Using sdaDatdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtDatatable As New clsDtStoreLocation
                            ' The connection is already open, so Fill leaves it open. Every
                            ' returned row is loaded into the table even though only the first is
                            ' kept.
                            sdaDatdaAdapter.Fill(dtDatatable)
                            ' The cast relies on clsDtStoreLocation creating its rows as
                            ' clsDrStoreLocation. An empty result leaves the function's initial
                            ' Nothing in place.
                            If dtDatatable.Rows.Count > 0 Then drStoreLocation = CType(dtDatatable.Rows(0), clsDrStoreLocation)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.GetDataRow: Error retrieving data from table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

        Return drStoreLocation
    End Function


    ''' <summary>
    ''' Returns the first row whose columns equal all the supplied parameter values, or Nothing if
    ''' none match. Parameter names follow the same rule as in the partial updates: '@' followed by
    ''' an exact column name. With no parameters no WHERE clause is added, and the result is the
    ''' same as from the parameterless overload.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter) As clsDrStoreLocation
        Dim drStoreLocation As clsDrStoreLocation = Nothing

        Try
            Dim lstWhereClauses As New List(Of String)
            Dim spParam As Data.SqlClient.SqlParameter
            Dim strSql As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], " & _
            "[Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends, so '@State' yields the column State. For
                ' example, @State and @Country give WHERE [State] = @State AND [Country] =
                ' @Country, so a row must satisfy every condition.
                lstWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' A parameter whose Value is DBNull.Value produces a comparison with NULL, which
            ' matches no row under SQL Server's default ANSI_NULLS setting, so NULL columns cannot
            ' be found this way.
            If lstWhereClauses.Count > 0 Then strSql &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' The same ownership rule as in the partial updates applies: each SqlParameter
                    ' can belong to only one collection, so pass fresh objects for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDatdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtDatatable As New clsDtStoreLocation
                            sdaDatdaAdapter.Fill(dtDatatable)
                            If dtDatatable.Rows.Count > 0 Then drStoreLocation = CType(dtDatatable.Rows(0), clsDrStoreLocation)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.GetDataRow: Error retrieving data from table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

        Return drStoreLocation
    End Function


    ''' <summary>
    ''' Works like the exact-match lookup, except that parameters whose Value is a String are
    ''' compared with LIKE. The caller therefore supplies the wildcards in the value itself: '%' for
    ''' any run of characters and '_' for a single character. Non-string values, including Nothing
    ''' and DBNull.Value, still use '='.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter) As clsDrStoreLocation
        Dim drStoreLocation As clsDrStoreLocation = Nothing

        Try
            Dim lstWhereClauses As New List(Of String)
            Dim spParam As Data.SqlClient.SqlParameter
            Dim strSql As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], " & _
            "[Phone], [IsManufactory], [CreatedDate], [ModifiedDate] FROM [StoreLocation]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TypeOf tests the runtime value, not the parameter's SqlDbType. For example,
                ' @StoreName with Value "North%" yields [StoreName] LIKE @StoreName and matches
                ' any name starting with North, while @IsManufactory holding a Boolean yields
                ' [IsManufactory] = @IsManufactory.
                If TypeOf spParam.Value Is String Then
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhereClauses.Count > 0 Then strSql &= " WHERE " & Join(lstWhereClauses.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDatdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtDatatable As New clsDtStoreLocation
                            sdaDatdaAdapter.Fill(dtDatatable)
                            ' As in the other readers, only the first filled row is returned, and
                            ' which row comes first is not fixed when several match.
                            If dtDatatable.Rows.Count > 0 Then drStoreLocation = CType(dtDatatable.Rows(0), clsDrStoreLocation)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch thx As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.GetDataRow: Error retrieving data from table " & Chr(34) & "StoreLocation" & Chr(34) & ": " & ex.Message, ex)
        End Try

        Return drStoreLocation
    End Function

End Class
