Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPipe

    ''' <summary>
    ''' Overwrites every column of the row with this PipeID, including CreatedDate. A Nothing
    ''' argument stores NULL rather than keeping the current value. An empty string is stored as an
    ''' empty string.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                ByVal stTransaction As SqlClient.SqlTransaction, _
                                ByVal guidPipeID As System.Guid, _
                                ByVal strPipeNumber As String, _
                                ByVal strConnoteNo As String, _
                                ByVal strHeatNo As String, _
                                ByVal strCoilNo As String, _
                                ByVal strPipeDiameter As String, _
                                ByVal strWallThickness As String, _
                                ByVal strLength As String, _
                                ByVal strRemark As String, _
                                ByVal strCoatingLength As String, _
                                ByVal blnDrivingBands As System.Nullable(Of Boolean), _
                                ByVal strProductionDate As String, _
                                ByVal strManufacturedBy As String, _
                                ByVal dtCreatedDate As System.Nullable(Of Date), _
                                ByVal dtModifiedDate As System.Nullable(Of Date))

        ' Any failure inside this block, such as an SqlException from the server or an
        ' InvalidOperationException when the connection is not open, is caught by the handlers at
        ' the end of the method.
        Try

            ' The statement names every column except PipeID, which only selects the row. Each
            ' @name here must get exactly one parameter below. If one is left out, the server
            ' rejects the statement and nothing is changed.
            Const c_strSQL As String = "UPDATE [Pipe] SET " & _
                        "[PipeNumber] = @PipeNumber, " & _
                        "[ConnoteNo] = @ConnoteNo, " & _
                        "[HeatNo] = @HeatNo, " & _
                        "[CoilNo] = @CoilNo, " & _
                        "[PipeDiameter] = @PipeDiameter, " & _
                        "[WallThickness] = @WallThickness, " & _
                        "[Length] = @Length, " & _
                        "[Remark] = @Remark, " & _
                        "[CoatingLength] = @CoatingLength, " & _
                        "[DrivingBands] = @DrivingBands, " & _
                        "[ProductionDate] = @ProductionDate, " & _
                        "[ManufacturedBy] = @ManufacturedBy, " & _
                        "[CreatedDate] = @CreatedDate, " & _
                        "[ModifiedDate] = @ModifiedDate " & _
                        "WHERE [PipeID] = @PipeID"

            ' Runs on the caller's open connection and inside the caller's transaction, so
            ' committing or rolling back is left to the caller. If the connection has a pending
            ' transaction, that transaction must be the one passed here.
            Using myCommand As New System.Data.SqlClient.SqlCommand(c_strSQL, scConnection, stTransaction)

            ' The explicit UniqueIdentifier type sends the Guid as a SQL uniqueidentifier, so the
            ' WHERE comparison needs no conversion on the server.
            myCommand.Parameters.Add("@PipeID", SqlDbType.UniqueIdentifier).Value = guidPipeID
            ' PipeNumber is the only string not mapped to DBNull, so callers must supply a value
            ' for it.
            myCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
            ' Every optional column below follows the same pattern. A parameter whose Value is
            ' Nothing counts as not supplied, and the query then fails, so Nothing is replaced by
            ' DBNull.Value to store NULL. No Size is set, so SqlClient takes the length from each
            ' string value.
            If strConnoteNo Is Nothing Then
                myCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
            End If
            If strHeatNo Is Nothing Then
                myCommand.Parameters.Add("@HeatNo", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@HeatNo", SqlDbType.NVarChar).Value = strHeatNo
            End If
            If strCoilNo Is Nothing Then
                myCommand.Parameters.Add("@CoilNo", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@CoilNo", SqlDbType.NVarChar).Value = strCoilNo
            End If
            If strPipeDiameter Is Nothing Then
                myCommand.Parameters.Add("@PipeDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@PipeDiameter", SqlDbType.NVarChar).Value = strPipeDiameter
            End If
            If strWallThickness Is Nothing Then
                myCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
            End If
            If strLength Is Nothing Then
                myCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
            End If
            If strRemark Is Nothing Then
                myCommand.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = strRemark
            End If
            If strCoatingLength Is Nothing Then
                myCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
            End If
            ' Nothing becomes NULL. Otherwise True or False is sent as bit 1 or 0.
            If blnDrivingBands Is Nothing Then
                ' DBNull is used here for the same reason as with the strings: a Nothing value
                ' would leave @DrivingBands unsupplied.
                myCommand.Parameters.Add("@DrivingBands", SqlDbType.Bit).Value = System.DBNull.Value
            Else
                ' A Nullable that has a value is boxed as a plain Boolean when assigned to Value,
                ' so the parameter receives True or False.
                myCommand.Parameters.Add("@DrivingBands", SqlDbType.Bit).Value = blnDrivingBands
            End If
            If strProductionDate Is Nothing Then
                myCommand.Parameters.Add("@ProductionDate", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@ProductionDate", SqlDbType.NVarChar).Value = strProductionDate
            End If
            If strManufacturedBy Is Nothing Then
                myCommand.Parameters.Add("@ManufacturedBy", SqlDbType.NVarChar).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@ManufacturedBy", SqlDbType.NVarChar).Value = strManufacturedBy
            End If
            ' SqlDbType.DateTime has a narrower range than the .NET Date type. A value outside it
            ' fails when the command runs, and the general handler below wraps that error.
            If dtCreatedDate Is Nothing Then
                myCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
            Else
                myCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
            End If
            If dtModifiedDate Is Nothing Then
                myCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
            Else
                ' ModifiedDate is taken as given. This method never stamps the current time
                ' itself, so callers supply it.
                myCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
            End If

            ' The affected-row count is ignored, so an unknown PipeID changes nothing and raises
            ' no error.
            myCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unwrapped so it keeps its type. Every other error
            ' is wrapped below, with the original kept as InnerException.
            Throw

        Catch ex As Exception
            ' The new message begins with the method and table, then the inner message. If the
            ' server says "X", the text is "clsDBPipe.Update: Error updating record in table
            ' "Pipe": X". Code that handles SqlException must look at InnerException, because the
            ' exception thrown is an ApplicationException.
            Throw New System.ApplicationException("clsDBPipe.Update: Error updating record in table ""Pipe"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Overload that sets only the columns named by the parameters. It runs on the caller's
    ''' connection and transaction, with the same commit and rollback duties as the full Update
    ''' above.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidPipeID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Holds one "[Column] = @Column" fragment per parameter, in the order the parameters were
        ' passed, which is the order of the SET list.
        Dim aspList As New List(Of String)

        Try

            ' Every name is checked before any command is built, so a bad name in any position
            ' stops the call without touching the database.
            For Each sp As SqlParameter In aspParams
                ' The "@" prefix is required because the column name is derived by removing it.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the general handler wraps it again. A
                    ' parameter named "HeatNo" gives "clsDBPipe.Update: Error updating record in
                    ' table "Pipe": Parameter name missing leading '@'. Parameter: HeatNo".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' The SET target is the parameter name without its leading "@", so every name must
                ' match a Pipe column. Example: "@HeatNo" gives "[HeatNo] = @HeatNo". "@PipeID"
                ' must not be among them because it is added separately below.
                aspList.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' At least one parameter is needed. With none, the SET list is empty and the statement
            ' cannot run.
            Dim c_strSQL As String = "UPDATE [Pipe] SET " + String.Join(", ", aspList.ToArray()) + " WHERE [PipeID] = @PipeID"

            ' The connection and transaction come from the caller and are neither opened nor
            ' closed here. Only the command is disposed.
            Using myCommand As New SqlClient.SqlCommand(c_strSQL, scConnection, stTransaction)

                ' SqlClient binds parameters by name, so it does not matter that @PipeID is added
                ' before the caller's parameters.
                myCommand.Parameters.Add("@PipeID", SqlDbType.UniqueIdentifier).Value = guidPipeID
                ' An SqlParameter held by another command's parameter collection cannot be added
                ' here, so callers should pass new parameter objects on every call rather than
                ' reuse them.
                myCommand.Parameters.AddRange(aspParams)

                ' As in the full Update, the count of affected rows is discarded.
                myCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.Update: Error updating record in table ""Pipe"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Loads the whole table only to return its first row. Returns Nothing when the table is empty.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrPipe

        ' Stays Nothing unless a row is read, and is returned after the Try. An empty table
        ' therefore gives Nothing, not an exception.
        Dim drPipe As clsDrPipe = Nothing

        Try

            Const c_strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' Each read method opens its own connection from g_strConnectionString. These reads
            ' are independent of any transaction passed to the transactional Update overloads.
            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened explicitly. Fill leaves an already open connection
                ' open, so it is closed below rather than by the adapter.
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(c_strSQL, myConnection)

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)
                        ' The row taken from this table is returned after this Using block ends.
                        ' That row stays attached to the table through its Table property.
                        Using dtPipe As New clsDtPipe

                            ' Fill matches result columns to the table's columns by name. With the
                            ' adapter's default settings, a result column missing from the table
                            ' is added to it.
                            myAdapter.Fill(dtPipe)
                            If (dtPipe.Rows.Count > 0) Then
                                ' Rows(0) is the first row in the order the server sent them.
                                ' Because the query has no ORDER BY, that order is not fixed from
                                ' one call to the next.
                                drPipe = CType(dtPipe.Rows(0), clsDrPipe)
                            End If

                        End Using
                    End Using

                End Using

                ' End Using would also close the connection, including when an exception leaves
                ' the block early. This call only closes it sooner on the normal path.
                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Every read method wraps errors in the same way, with the original error kept as
            ' InnerException.
            Throw New System.ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        ' This line is reached only if no exception was thrown, so the result is either the first
        ' row or Nothing.
        Return drPipe

    End Function

    ''' <summary>
    ''' Overload that filters by column equality and returns the first matching row, or Nothing.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrPipe

        Dim drPipe As clsDrPipe = Nothing

        Try
            ' Holds one equality condition per parameter, joined below into the WHERE clause.
            Dim aryWhere As New List(Of String)
            ' The column list matches the other SELECTs in this class, so every overload fills
            ' clsDtPipe with the same columns.
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' The names are checked before the connection is opened, so a name without "@" never
            ' opens a connection.
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    ' The general handler rewraps this error under the "clsDBPipe.GetDataRow"
                    ' prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' The column is the parameter name without "@". The conditions are joined with
                ' AND, so a row must satisfy every one. Example: @HeatNo and @CoilNo give "WHERE
                ' [HeatNo] = @HeatNo AND [CoilNo] = @CoilNo".
                aryWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            ' With no parameters there is no WHERE clause, and the first row of the whole table is
            ' returned.
            If aryWhere.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which joins the items exactly as
                ' String.Join does elsewhere in this class.
                strSQL += " WHERE " + Join(aryWhere.ToArray(), " AND ")
            End If

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(strSQL, myConnection)
                    ' The caller's parameters are attached as they are. A parameter whose Value is
                    ' DBNull produces "[Col] = NULL", which is not true for any row under the
                    ' default ANSI_NULLS setting. Such a filter therefore returns Nothing instead
                    ' of matching NULL columns.
                    myCommand.Parameters.AddRange(aspParams)

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)
                        Using dtPipe As New clsDtPipe

                            ' The whole matching set is loaded even though only one row is kept.
                            myAdapter.Fill(dtPipe)
                            ' Only the first row is kept. Without an ORDER BY the server does not
                            ' define which matching row comes first. Nothing is returned when no
                            ' row matches.
                            If (dtPipe.Rows.Count > 0) Then
                                drPipe = CType(dtPipe.Rows(0), clsDrPipe)
                            End If

                        End Using
                    End Using

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return drPipe

    End Function

    ''' <summary>
    ''' Same as the filtered GetDataRow, except that string values are matched with LIKE. It returns
    ''' the first matching row, or Nothing.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrPipe

        Dim drPipe As clsDrPipe = Nothing

        Try
            Dim aryWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' The names are validated exactly as in GetDataRow, and any bad name throws before the
            ' connection opens.
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' String values are compared with LIKE, so callers must put any wildcards into the
                ' value itself. A string without wildcards matches the whole column value only.
                ' Values of other types use equality.
                If TypeOf sp.Value Is String Then
                    ' The choice depends on the runtime type of Value, not on SqlDbType. A
                    ' parameter "@PipeNumber" with Value "%12%" gives "[PipeNumber] LIKE
                    ' @PipeNumber", which matches any number containing "12". An NVarChar
                    ' parameter whose Value is DBNull uses "=" instead.
                    aryWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Guids, Booleans, dates and DBNull values are compared with "=". A DBNull
                    ' comparison matches no row.
                    aryWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If aryWhere.Count > 0 Then
                ' Mixed filters are still joined with AND. For example, "%12%" for @PipeNumber and
                ' True for @DrivingBands need both conditions to hold.
                strSQL += " WHERE " + Join(aryWhere.ToArray(), " AND ")
            End If

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(strSQL, myConnection)
                    ' Each placeholder in the WHERE clause has exactly one matching parameter from
                    ' this array, so the statement and the bindings always agree.
                    myCommand.Parameters.AddRange(aspParams)

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)
                        Using dtPipe As New clsDtPipe

                            myAdapter.Fill(dtPipe)
                            If (dtPipe.Rows.Count > 0) Then
                                ' As with the other single-row reads, there is no ORDER BY, so
                                ' among several matches the row returned is not defined.
                                drPipe = CType(dtPipe.Rows(0), clsDrPipe)
                            End If

                        End Using
                    End Using

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return drPipe

    End Function

    ''' <summary>
    ''' Looks up one row by its primary key. At most one row can match, so taking Rows(0) is exact
    ''' here.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidPipeID As System.Guid) As clsDrPipe

        Dim drPipe As clsDrPipe = Nothing

        Try

            Const c_strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] WHERE [PipeID] = @PipeID"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(c_strSQL, myConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid. Returns Nothing when no
                    ' row has this ID.
                    myCommand.Parameters.AddWithValue("@PipeID", guidPipeID)

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)
                        Using dtPipe As New clsDtPipe

                            ' Fill yields zero or one row for this query, depending on whether the
                            ' ID exists.
                            myAdapter.Fill(dtPipe)
                            If (dtPipe.Rows.Count > 0) Then
                                drPipe = CType(dtPipe.Rows(0), clsDrPipe)
                            End If

                        End Using
                    End Using

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return drPipe

    End Function

    ''' <summary>
    ''' Returns every row of Pipe in a new table. An empty table gives an empty clsDtPipe, never
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetDataTable() As clsDtPipe

        ' No value is set here. It is always set before Fill, and any failure throws before the
        ' Return below, so the Return never sees it unset.
        Dim dtPipe As clsDtPipe

        Try

            Const c_strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(c_strSQL, myConnection)

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)

                        ' The filled table is returned without being disposed, so the caller owns
                        ' it.
                        dtPipe = New DigitalPilingSystem.clsDBPipe.clsDtPipe()

                        ' Unlike the single-row reads, the table is not inside a Using block,
                        ' because it is the value returned to the caller.
                        myAdapter.Fill(dtPipe)

                    End Using

                End Using

                ' The filled table needs no open connection afterwards, so closing here does not
                ' affect the returned data.
                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return dtPipe

    End Function

    ''' <summary>
    ''' Returns the whole table sorted by a caller-supplied list of columns and directions, which
    ''' BuildOrderBy checks and rewrites.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPipe

        Dim dtPipe As clsDtPipe

        Try

            ' The constant ends in "ORDER BY " with a trailing space, and BuildOrderBy's result is
            ' appended directly after it.
            Const c_strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] ORDER BY "
            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened before BuildOrderBy runs, so a bad sort string fails
                ' after the connection has opened. Nothing is sent, and the Using block closes the
                ' connection.
                myConnection.Open()

                ' BuildOrderBy throws on an unknown column or direction, and on an empty or
                ' Nothing sort string, before any query is sent.
                Using myCommand As New SqlClient.SqlCommand(c_strSQL + BuildOrderBy(strOrderBy), myConnection)

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)

                        dtPipe = New DigitalPilingSystem.clsDBPipe.clsDtPipe()

                        myAdapter.Fill(dtPipe)

                    End Using

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return dtPipe

    End Function

    ''' <summary>
    ''' Returns all rows that satisfy every equality filter, or the whole table when no parameters
    ''' are passed. The result is never Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe

        Dim dtPipe As clsDtPipe

        Try

            ' The WHERE clause is built in the same way as in the single-row GetDataRow, from
            ' parameter names without their "@".
            Dim aryWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' Filters follow the same name-to-column rule and AND joining as GetDataRow. With
                ' no parameters the whole table is returned.
                aryWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If aryWhere.Count > 0 Then
                ' For example, @ConnoteNo and @PipeDiameter give "WHERE [ConnoteNo] = @ConnoteNo
                ' AND [PipeDiameter] = @PipeDiameter".
                strSQL += " WHERE " + Join(aryWhere.ToArray(), " AND ")
            End If

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                myConnection.Open()
                Using myCommand As New System.Data.SqlClient.SqlCommand(strSQL, myConnection)

                    ' The caller's SqlParameter objects become owned by this command's collection
                    ' while it runs.
                    myCommand.Parameters.AddRange(aspParams)

                    Using myAdapter As New System.Data.SqlClient.SqlDataAdapter(myCommand)

                        ' A new table is created for each call, so results from earlier calls are
                        ' never mixed in.
                        dtPipe = New DigitalPilingSystem.clsDBPipe.clsDtPipe()

                        myAdapter.Fill(dtPipe)

                    End Using

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return dtPipe

    End Function

    ''' <summary>
    ''' Combines the equality filters of GetDataTable with the checked ORDER BY of GetDataTableSort.
    ''' With no parameters it sorts the whole table.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe

        Dim dtPipe As clsDtPipe

        Try

            Dim aryWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                ' Each condition uses the parameter name without its "@" as the column, for
                ' example "[CoilNo] = @CoilNo".
                aryWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If aryWhere.Count > 0 Then
                strSQL += " WHERE " + Join(aryWhere.ToArray(), " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so it is appended after the filters.
            strSQL += " ORDER BY " & BuildOrderBy(strOrderBy)

            ' A bad name or sort string has already thrown before this point, so the connection
            ' opens only for a statement that is fully built.
            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                myConnection.Open()
                Using myCommand As New System.Data.SqlClient.SqlCommand(strSQL, myConnection)

                    myCommand.Parameters.AddRange(aspParams)

                    Using myAdapter As New System.Data.SqlClient.SqlDataAdapter(myCommand)

                        dtPipe = New DigitalPilingSystem.clsDBPipe.clsDtPipe()

                        myAdapter.Fill(dtPipe)

                    End Using

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        Return dtPipe

    End Function

    ''' <summary>
    ''' Turns a caller's sort text into an ORDER BY list that contains only known column names and
    ''' ASC or DESC. It throws ApplicationException on anything else. When it returns, the result
    ''' holds at least one term.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        ' Only names from this list can reach the ORDER BY text. Each term is matched against it,
        ' and the spelling from the list is emitted instead of the caller's text.
        Dim astrColumns() As String = {"PipeID", "PipeNumber", "ConnoteNo", "HeatNo", "CoilNo", "PipeDiameter", "WallThickness", "Length", "Remark", "CoatingLength", "DrivingBands", "ProductionDate", "ManufacturedBy", "CreatedDate", "ModifiedDate"}
        ' Collects the rewritten terms in the caller's order, so the first term remains the main
        ' sort key.
        Dim astrTerms As New List(Of String)

        ' Each comma-separated term is one column with an optional direction. Example: "pipenumber
        ' desc, [HeatNo]" becomes "[PipeNumber] DESC, [HeatNo]". An empty sort string or a
        ' trailing comma gives an empty term, which fails the length check below.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Spaces and tabs separate the column from the direction, and repeated whitespace is
            ' ignored. "PipeNumber   DESC" gives two parts. "Pipe Number" also gives two parts,
            ' and then "Number" fails the direction check.
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' A term with three or more words, such as "PipeNumber DESC X", is rejected. The
            ' message quotes the whole sort string, not only the bad term.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " + strOrderBy)
            End If

            ' The first word is the column, possibly in brackets, and is checked against the list
            ' below.
            Dim strColumn As String = astrParts(0)
            ' Brackets are stripped only when something lies between them, so "[]" is left as is
            ' and fails the column lookup.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                ' "[HeatNo]" becomes "HeatNo". "[HeatNo" has no closing bracket, stays unchanged
                ' and then fails the lookup.
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            ' The lookup ignores case. When no name matches, strMatch is Nothing.
            Dim strMatch As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            ' No match means the word is not a Pipe column, for example "Diameter".
            If strMatch Is Nothing Then
                ' The message quotes the caller's own word, including any brackets, so the text
                ' the caller passed can be found.
                Throw New ApplicationException("Invalid sort column: " + astrParts(0))
            End If

            ' A term without a direction is emitted bare, and the server then sorts it ascending.
            Dim strDirection As String = ""
            ' Only one extra word is possible at this point, because terms with more words were
            ' rejected above.
            If astrParts.Length = 2 Then
                ' The direction is matched without regard to case, so "desc" and "Desc" both
                ' become " DESC".
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    ' Any other second word, such as "DOWN", stops the whole sort string from
                    ' being used.
                    Throw New ApplicationException("Invalid sort direction: " + astrParts(1))
                End If
            End If

            ' The output uses the list's spelling inside brackets, so "heatno asc" becomes
            ' "[HeatNo] ASC".
            astrTerms.Add("[" & strMatch & "]" & strDirection)
        Next

        ' Terms are joined with ", ". "pipeNumber, createddate DESC" gives "[PipeNumber],
        ' [CreatedDate] DESC".
        Return String.Join(", ", astrTerms.ToArray())

    End Function

    ''' <summary>
    ''' Inserts a Pipe row under a newly generated PipeID and returns it. A Nothing argument stores
    ''' NULL, except PipeNumber, which callers must supply.
    ''' </summary>
    Public Shared Function Insert(ByVal strPipeNumber As String, _
                                ByVal strConnoteNo As String, _
                                ByVal strHeatNo As String, _
                                ByVal strCoilNo As String, _
                                ByVal strPipeDiameter As String, _
                                ByVal strWallThickness As String, _
                                ByVal strLength As String, _
                                ByVal strRemark As String, _
                                ByVal strCoatingLength As String, _
                                ByVal blnDrivingBands As System.Nullable(Of Boolean), _
                                ByVal strProductionDate As String, _
                                ByVal strManufacturedBy As String, _
                                ByVal dtCreatedDate As System.Nullable(Of Date), _
                                ByVal dtModifiedDate As System.Nullable(Of Date)) As System.Guid

        ' The ID is generated in code, not by the database, so the method can return it without
        ' reading it back. If the insert fails, the caller gets the wrapped exception and never
        ' sees this ID.
        Dim guidPipeID As System.Guid = System.Guid.NewGuid()

        Try

            ' The column list and the VALUES list are in the same order. Adding a column means
            ' adding it to both lists and adding one parameter below.
            Const c_strSQL As String = "INSERT INTO [Pipe] ([PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate]) " & _
                        "VALUES (@PipeID, @PipeNumber, @ConnoteNo, @HeatNo, @CoilNo, @PipeDiameter, @WallThickness, @Length, @Remark, @CoatingLength, @DrivingBands, @ProductionDate, @ManufacturedBy, @CreatedDate, @ModifiedDate)"

            ' The insert runs on its own connection with no explicit transaction, so the row is
            ' committed as soon as ExecuteNonQuery returns.
            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New System.Data.SqlClient.SqlCommand(c_strSQL, myConnection)

                ' The generated ID is bound as uniqueidentifier, matching the type used by Update
                ' and Delete for the same column.
                myCommand.Parameters.Add("@PipeID", SqlDbType.UniqueIdentifier).Value = guidPipeID
                ' A Nothing PipeNumber leaves this parameter unsupplied, so the insert fails and
                ' the failure is wrapped below. An empty string is inserted as an empty string.
                myCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                ' The optional columns follow the same Nothing-to-DBNull rule as the full Update,
                ' so a row written by Insert and one overwritten by Update store NULL in the same
                ' way.
                If strConnoteNo Is Nothing Then
                    myCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If
                If strHeatNo Is Nothing Then
                    myCommand.Parameters.Add("@HeatNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@HeatNo", SqlDbType.NVarChar).Value = strHeatNo
                End If
                If strCoilNo Is Nothing Then
                    myCommand.Parameters.Add("@CoilNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@CoilNo", SqlDbType.NVarChar).Value = strCoilNo
                End If
                If strPipeDiameter Is Nothing Then
                    myCommand.Parameters.Add("@PipeDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@PipeDiameter", SqlDbType.NVarChar).Value = strPipeDiameter
                End If
                If strWallThickness Is Nothing Then
                    myCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                End If
                If strLength Is Nothing Then
                    myCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If
                If strRemark Is Nothing Then
                    myCommand.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = strRemark
                End If
                If strCoatingLength Is Nothing Then
                    myCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                End If
                If blnDrivingBands Is Nothing Then
                    myCommand.Parameters.Add("@DrivingBands", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@DrivingBands", SqlDbType.Bit).Value = blnDrivingBands
                End If
                If strProductionDate Is Nothing Then
                    myCommand.Parameters.Add("@ProductionDate", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@ProductionDate", SqlDbType.NVarChar).Value = strProductionDate
                End If
                If strManufacturedBy Is Nothing Then
                    myCommand.Parameters.Add("@ManufacturedBy", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@ManufacturedBy", SqlDbType.NVarChar).Value = strManufacturedBy
                End If
                If dtCreatedDate Is Nothing Then
                    myCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    myCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' A server error such as a constraint violation arrives here as an SqlException
                ' and is wrapped by the general handler.
                myCommand.ExecuteNonQuery()

                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.Insert: Error inserting record to table ""Pipe"": " + ex.Message, ex)

        End Try

        ' This line is reached only after a successful insert, so the returned ID always names a
        ' stored row.
        Return guidPipeID

    End Function

    ''' <summary>
    ''' Sets only the columns named by the parameters (each "@" + a Pipe column) of the row with
    ''' this PipeID, on a connection opened and closed here.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPipeID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Collects the SET fragments as in the transactional overload. The difference is that this
        ' overload manages its own connection.
        Dim aspList As New List(Of String)

        Try

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + sp.ParameterName)
                End If
                aspList.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' With no parameters the text becomes "UPDATE [Pipe] SET  WHERE [PipeID] = @PipeID",
            ' which the server rejects. The error is wrapped and nothing changes.
            Dim c_strSQL As String = "UPDATE [Pipe] SET " + String.Join(", ", aspList.ToArray()) + " WHERE [PipeID] = @PipeID"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                ' There is no transaction here, so the update takes effect on its own as soon as
                ' it runs. It cannot be combined with other changes and rolled back.
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(c_strSQL, myConnection)
                    myCommand.Parameters.Add("@PipeID", SqlDbType.UniqueIdentifier).Value = guidPipeID
                    myCommand.Parameters.AddRange(aspParams)
                    ' An ID that matches no row changes nothing and raises no error.
                    myCommand.ExecuteNonQuery()
                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.Update: Error updating record in table ""Pipe"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the row with this PipeID, on a connection opened and closed here.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidPipeID As System.Guid)

        ' A failure here, for example when another table still refers to the row, arrives as an
        ' SqlException and is wrapped below.
        Try

            Const c_strSQL As String = "DELETE FROM [Pipe] WHERE [PipeID] = @PipeID"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New System.Data.SqlClient.SqlCommand(c_strSQL, myConnection)
                    myCommand.Parameters.Add("@PipeID", SqlDbType.UniqueIdentifier).Value = guidPipeID
                    ' The affected-row count is discarded, so deleting an ID that does not exist
                    ' succeeds quietly.
                    myCommand.ExecuteNonQuery()
                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.Delete: Error deleting data from table ""Pipe"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' The distinct con-note numbers of the pipes, sorted, in column ConnoteNo.
    ''' </summary>
    Public Shared Function GetPipeConnoteList() As DataTable

        ' The table is untyped. Fill adds its single column ConnoteNo from the result, so callers
        ' read that column by name.
        Dim dtPipe As New DataTable("Pipe")

        Try

            ' ISNULL(..., '') <> '' leaves out both NULL and empty con-notes. SQL Server ignores
            ' trailing spaces when comparing strings, so a value of only spaces is also left out.
            ' Values NULL, '', 'A', 'A' and 'B' give the rows A and B.
            Const c_strSQL As String = "SELECT DISTINCT [ConnoteNo] FROM [Pipe] WHERE ISNULL([ConnoteNo], '') <> '' ORDER BY [ConnoteNo]"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(c_strSQL, myConnection)
                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)
                        ' Fill opens no connection of its own here because the connection is
                        ' already open.
                        myAdapter.Fill(dtPipe)
                    End Using
                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetPipeConnoteList: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        ' A table with no con-notes is returned as an empty table, not Nothing.
        Return dtPipe

    End Function

    ''' <summary>
    ''' Searches the pipe register: an empty con-note, diameter or pipe number and a Nothing
    ''' DrivingBands leave that filter out; the pipe number matches anywhere in PipeNumber; a
    ''' default start date leaves out the CreatedDate range. PipeID comes first.
    ''' </summary>
    Public Shared Function GetPipeForSearching(ByVal strConnoteNo As String, _
                                               ByVal strPipeNumber As String, _
                                               ByVal strPipeDiameter As String, _
                                               ByVal blnDrivingBands As System.Nullable(Of Boolean), _
                                               ByVal dtStartDate As Date, _
                                               ByVal dtEndDate As Date) As DataTable

        ' The untyped table gets its columns from the SELECT, the same columns as clsDtPipe.
        Dim dtPipe As New DataTable("Pipe")

        Try
            ' Holds the condition of each filter that applies, and these are then joined with AND.
            Dim aryWhere As New List(Of String)
            Dim strSQL As String = "SELECT [PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [CoilNo], [PipeDiameter], [WallThickness], [Length], [Remark], [CoatingLength], [DrivingBands], [ProductionDate], [ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            ' In Visual Basic, Nothing compared with "" counts as equal, so both Nothing and an
            ' empty string leave out the con-note filter.
            If strConnoteNo <> "" Then aryWhere.Add("[ConnoteNo] = @ConnoteNo")
            ' PipeNumber is compared with LIKE. The value is wrapped in % when it is bound below.
            If strPipeNumber <> "" Then aryWhere.Add("[PipeNumber] LIKE @PipeNumber")
            If strPipeDiameter <> "" Then aryWhere.Add("[PipeDiameter] = @PipeDiameter")
            ' Only a Nullable with a value adds the filter, so True and False each filter, and
            ' Nothing returns rows of either kind and rows with NULL.
            If blnDrivingBands.HasValue Then aryWhere.Add("[DrivingBands] = @DrivingBands")
            ' A Date compared with Nothing is compared with Date's default value. Only a start
            ' date other than that default adds the range, and then dtEndDate is used as well.
            ' BETWEEN includes both ends, so a CreatedDate exactly equal to either bound matches.
            If dtStartDate <> Nothing Then aryWhere.Add("[CreatedDate] BETWEEN @StartDate AND @EndDate")
            ' With no filters the statement has no WHERE clause and returns every pipe.
            If aryWhere.Count > 0 Then strSQL += " WHERE " + Join(aryWhere.ToArray(), " AND ")
            ' ORDER BY is always added after any WHERE clause, so rows come back sorted by
            ' PipeNumber.
            strSQL += " ORDER BY [PipeNumber]"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New SqlClient.SqlCommand(strSQL, myConnection)
                    ' Each parameter is added under the same test as its condition above, so every
                    ' placeholder in the text has one parameter. The two blocks must change
                    ' together.
                    If strConnoteNo <> "" Then myCommand.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                    ' The input is wrapped in %, so "12" becomes "%12%" and matches "A12B". A % or
                    ' _ typed by the user also acts as a wildcard.
                    If strPipeNumber <> "" Then myCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = "%" + strPipeNumber + "%"
                    If strPipeDiameter <> "" Then myCommand.Parameters.Add("@PipeDiameter", SqlDbType.NVarChar).Value = strPipeDiameter
                    ' .Value unwraps the Nullable, which is safe to read here because HasValue was
                    ' checked first.
                    If blnDrivingBands.HasValue Then myCommand.Parameters.Add("@DrivingBands", SqlDbType.Bit).Value = blnDrivingBands.Value
                    If dtStartDate <> Nothing Then
                        myCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                        ' The end date is bound as given. A time part in dtEndDate sets the exact
                        ' upper bound of the range.
                        myCommand.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = dtEndDate
                    End If

                    Using myAdapter As New SqlClient.SqlDataAdapter(myCommand)
                        ' All matching rows are returned, unlike the single-row reads, and in
                        ' PipeNumber order.
                        myAdapter.Fill(dtPipe)
                    End Using
                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.GetPipeForSearching: Error retrieving data from table ""Pipe"": " + ex.Message, ex)

        End Try

        ' When no pipe matches, the result is an empty table, not Nothing.
        Return dtPipe

    End Function

    ''' <summary>
    ''' Where a pipe number is registered more than once (the same pipe imported or entered on two
    ''' sites before a sync), keeps the most recently changed row and deletes the others.
    ''' </summary>
    Public Shared Sub RemoveDuplicatePipeNumberRecords()

        Try

            ' Rows are grouped by PipeNumber, and each group is ranked by ModifiedDate, or
            ' CreatedDate when ModifiedDate is NULL, newest first. RowNo 1 is kept and the rest
            ' are deleted. Rows changed at t1 < t2 < t3 keep the t3 row. SQL Server sorts NULL
            ' lowest, so undated rows rank last. When two rows tie, which one survives is not
            ' defined. Rows with a NULL PipeNumber are never deleted.
            Const c_strSQL As String = "DELETE FROM [Pipe] WHERE [PipeID] IN (" & _
                        "SELECT d.[PipeID] FROM (SELECT [PipeID], ROW_NUMBER() OVER (PARTITION BY [PipeNumber] " & _
                        "ORDER BY ISNULL([ModifiedDate], [CreatedDate]) DESC) AS [RowNo] FROM [Pipe] WHERE [PipeNumber] IS NOT NULL) AS d " & _
                        "WHERE d.[RowNo] > 1)"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New System.Data.SqlClient.SqlCommand(c_strSQL, myConnection)
                    ' The whole DELETE is a single statement, so either all duplicate groups are
                    ' reduced or, on error, none are.
                    myCommand.ExecuteNonQuery()
                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.RemoveDuplicatePipeNumberRecords: Error deleting data from table ""Pipe"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Where a pipe has been transferred in (transaction type "300") to this location more than
    ''' once, keeps the first transfer-in and deletes the repeats, so each delivered pipe counts
    ''' once.
    ''' </summary>
    Public Shared Sub RemoveDuplicatePipeTransferInRecords(ByVal guidLocationID As System.Guid)

        ' Only rows of this transaction type whose DestinationLocationID equals guidLocationID are
        ' considered. The same pipe transferred into two different locations keeps one row at
        ' each.
        Try

            ' Within each PipeNumber the rows are ranked by TransactionDate, oldest first. RowNo 1
            ' is kept, and later repeats at the same location are deleted. Rows with a NULL
            ' PipeNumber are never deleted.
            Const c_strSQL As String = "DELETE FROM [PipeTransaction] WHERE [PipeTransactionID] IN (" & _
                        "SELECT d.[PipeTransactionID] FROM (SELECT [PipeTransactionID], ROW_NUMBER() OVER (PARTITION BY [PipeNumber] " & _
                        "ORDER BY [TransactionDate] ASC) AS [RowNo] FROM [PipeTransaction] " & _
                        "WHERE [TransactionType] = @TransactionType AND [DestinationLocationID] = @DestinationLocationID AND [PipeNumber] IS NOT NULL) AS d " & _
                        "WHERE d.[RowNo] > 1)"

            Using myConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)
                myConnection.Open()

                Using myCommand As New System.Data.SqlClient.SqlCommand(c_strSQL, myConnection)
                    ' The transaction type is bound as NVarChar text, so it is compared with the
                    ' column as a string.
                    myCommand.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = "300"
                    myCommand.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' Like the pipe clean-up above, this runs as one statement on its own
                    ' connection and commits at once.
                    myCommand.ExecuteNonQuery()
                End Using

                myConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPipe.RemoveDuplicatePipeTransferInRecords: Error deleting data from table ""PipeTransaction"": " + ex.Message, ex)

        End Try

    End Sub

End Class
