' Reads and deletes rows of the RakeCorrection table with parameterized ADO.NET commands, and
' defines the typed DataTable and DataRow that hold the results. The select methods start from a
' fixed three-column SELECT. Most of them can add a WHERE clause built from the supplied
' SqlParameters: each parameter name without its '@' becomes a bracketed column name. They then
' fill a new clsDsRakeCorrection under the table name "RakeCorrection". Methods that receive a
' connection use it as given, while the others open their own from g_strConnectionString. The
' typed table creates its columns in InitClass, or rebinds its column fields through InitVars
' after cloning or deserialization, and the typed row reads values through those fields.
Imports System.Data.SqlClient

''' <summary>
''' Low level data access layer
''' </summary>
Partial Friend NotInheritable Class clsDBRakeCorrection

#Region " SELECT "

    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection
        Dim dsData As clsDsRakeCorrection
        Try
            ' Collects one condition per parameter, in the order the parameters were passed.
            Dim arrWhere As New List(Of String)
            ' Build SQL Select statement
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            For Each spParam As SqlParameter In aspParams
                ' The name is used twice, once without '@' as the column name and once in full as
                ' the placeholder, so a name without '@' would produce a broken statement.
                ' Trim("@"c) strips '@' from both ends of the name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The branch depends on the runtime type of Value, not on DbType. A string value
                ' turns on the LIKE wildcards % and _, while Nothing, DBNull or numbers fall to
                ' the equality branch.
                If TypeOf spParam.Value Is String Then
                    arrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    arrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters there is no WHERE clause and every row in the table is returned.
            If arrWhere.Count > 0 Then
                strSQL &= " WHERE " & Strings.Join(arrWhere.ToArray(), " AND ")
            End If
            ' Only column names, brackets, commas and sort directions are allowed in the sort expression
            If strOrderBy IsNot Nothing AndAlso Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Blank text passes the regex, so this check keeps a bare "ORDER BY" out of the
            ' statement. Nothing skips sorting entirely.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim() <> "" Then
                strSQL += " ORDER BY " & strOrderBy
            End If
            ' Add Select command to DataAdapter
            Using daAdapter As New SqlDataAdapter(New SqlCommand(strSQL, scConnection, stTransaction))
                ' The caller's own SqlParameter objects are attached here. An SqlParameter can sit
                ' in only one command's collection at a time, so handing the same instances to
                ' another command may throw.
                daAdapter.SelectCommand.Parameters.AddRange(aspParams)

                ' Fill datatable with new data
                dsData = New clsDsRakeCorrection
                ' Fill matches result columns to the typed table's columns by name. If the
                ' connection is closed, Fill opens it and closes it again afterwards; a
                ' non-Nothing transaction requires it to be open already.
                daAdapter.Fill(dsData, "RakeCorrection")
            End Using

        Catch excError As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown untouched so it is not wrapped. This catch must
            ' stay before the general Exception catch, which would otherwise take it.
            Throw
        Catch excError As Exception
            ' The original exception is kept as the inner exception, so the database error detail
            ' survives the rewrap.
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try

        ' Every path that fails leaves through a Throw, so dsData is always assigned when this
        ' line is reached.
        Return dsData
    End Function

    ''' <summary>
    ''' Returns a Typed DataSet with all fields of the record with the given RakeCorrectionID
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As Guid) As clsDsRakeCorrection
        ' Selects by RakeCorrectionID only. The returned table is empty when no row has that ID.
        Dim dsData As clsDsRakeCorrection
        Try
            ' Build SQL Select statement
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"
            ' Add Select command to DataAdapter
            Using daAdapter As New SqlDataAdapter(New SqlCommand(strSQL, scConnection, stTransaction))
                ' AddWithValue infers the uniqueidentifier SQL type from the Guid value.
                daAdapter.SelectCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                ' Fill datatable with new data
                dsData = New clsDsRakeCorrection
                daAdapter.Fill(dsData, "RakeCorrection")
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: Error retrieving data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a Typed DataSet with all fields
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRakeCorrectionID As Guid) As clsDsRakeCorrection
        ' Runs the same query as GetDataSet; only the method name in the error text differs.
        Dim dsData As clsDsRakeCorrection
        Try
            ' Build SQL Select statement
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"
            ' Add Select command to DataAdapter
            Using daAdapter As New SqlDataAdapter(New SqlCommand(strSQL, scConnection, stTransaction))
                daAdapter.SelectCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                ' Fill datatable with new data
                dsData = New clsDsRakeCorrection
                daAdapter.Fill(dsData, "RakeCorrection")
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: Error retrieving data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns a Typed DataSet with specified fields.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsRakeCorrection
        ' Same filter building as GetRecordLike, but every parameter becomes an equality test
        ' whatever its value type. A string "12%" therefore matches only the literal text 12%, not
        ' a pattern.
        Dim dsData As clsDsRakeCorrection
        Try
            ' Build SQL Select statement
            Dim arrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                arrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If arrWhere.Count > 0 Then
                strSQL &= " WHERE " & Strings.Join(arrWhere.ToArray, " AND ")
            End If

            ' Add Select command to DataAdapter
            Using daAdapter As New SqlDataAdapter(New SqlCommand(strSQL, scConnection, stTransaction))
                daAdapter.SelectCommand.Parameters.AddRange(aspParams)

                ' Fill datatable with new data
                dsData = New clsDsRakeCorrection
                daAdapter.Fill(dsData, "RakeCorrection")
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: Error retrieving data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same string-LIKE and other-equality filtering as GetDataSetLikeSort, without the sort step.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As clsDsRakeCorrection
        Dim dsData As clsDsRakeCorrection
        Try
            ' Build SQL Select statement
            Dim arrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    arrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    arrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If arrWhere.Count > 0 Then
                strSQL &= " WHERE " & Strings.Join(arrWhere.ToArray(), " AND ")
            End If

            ' Add Select command to DataAdapter
            Using daAdapter As New SqlDataAdapter(New SqlCommand(strSQL, scConnection, stTransaction))
                daAdapter.SelectCommand.Parameters.AddRange(aspParams)

                ' Fill datatable with new data
                dsData = New clsDsRakeCorrection
                daAdapter.Fill(dsData, "RakeCorrection")
            End Using
        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: Error retrieving data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try

        Return dsData
    End Function

#End Region

#Region " DELETE "

    ''' <summary>
    ''' Opens and closes its own connection, so the delete commits at once and is outside any
    ''' caller's transaction. The affected-row count is ignored, so an ID with no matching row
    ''' completes without error.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidRakeCorrectionID As Guid)
        Try
            ' Build Delete Statement
            Dim strSQL As String = "DELETE FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            ' Execute Statement
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Delete: Error deleting data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' The caller's connection must already be open. No transaction is attached, so SqlClient
    ''' rejects the command if that connection has a local transaction in progress.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidRakeCorrectionID As Guid)
        Try
            ' Build Delete Statement
            Dim strSQL As String = "DELETE FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            ' Execute Statement
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Delete: Error deleting data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the delete in the caller's transaction; it becomes permanent only when the caller
    ''' commits.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
            ByVal guidRakeCorrectionID As Guid)
        Try
            ' Build Delete Statement
            Dim strSQL As String = "DELETE FROM [RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            ' Execute Statement
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same parameter name as the SQL text; renaming one without the other breaks
                ' the statement.
                scCommand.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch excError As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.Delete: Error deleting data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Returns an untyped DataTable. SELECT * means its columns follow the table's current schema
    ''' rather than clsDtRakeCorrection. strPileNumber has no declared type, so it is passed as
    ''' Object and the SQL parameter type is inferred from its runtime value.
    ''' </summary>
    Public Shared Function GetRecordByPileNumber(ByVal strPileNumber) As DataTable
        Dim dataInspARecords As DataTable
        Dim strSql As String
        Try
            strSql = "SELECT * FROM [RakeCorrection] " &
            "WHERE PileNumber=@PileNumber"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using sc As New SqlCommand(strSql, scConnection)
                    sc.Parameters.Add(New SqlParameter("@PileNumber", strPileNumber))
                    Using daAdapter As New SqlDataAdapter(sc)
                        dataInspARecords = New DataTable("RakeCorrection")
                        daAdapter.Fill(dataInspARecords)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            Throw New ApplicationException("clsDBRakeCorrection.GetLatestRecord: Error retrieving data from table ""RakeCorrection"": " & excError.Message, excError)
        End Try
        Return dataInspARecords
    End Function

#Region " Typed Data Table "

    ''' <summary>
    ''' Represents the strongly named DataTable class.
    ''' </summary>
    Friend Class clsDtRakeCorrection
        Inherits TypedTableBase(Of clsDrRakeCorrection)

        ''' <summary>
        ''' Cached column references let the typed row and the column properties avoid lookups by
        ''' name. InitClass or InitVars sets them.
        ''' </summary>
        Private m_dcRakeCorrectionID As DataColumn
        Private m_dcPileNumber As DataColumn
        Private m_dcRakeCorrection As DataColumn

        ''' <summary>
        ''' BeginInit and EndInit bracket the column setup in InitClass, so the columns are added as
        ''' one initialization step.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "RakeCorrection"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies settings from an existing table, but CaseSensitive, Locale and Namespace only
        ''' where they differ from that table's DataSet, so inherited values stay inherited.
        ''' table.DataSet must not be Nothing. No columns are created here, so the column fields
        ''' stay Nothing until InitVars runs after columns exist.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from serialized data; InitVars then points the
        ''' cached fields at them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property RakeCorrectionIDColumn() As DataColumn
            Get
                Return m_dcRakeCorrectionID
            End Get
        End Property

        Public ReadOnly Property PileNumberColumn() As DataColumn
            Get
                Return m_dcPileNumber
            End Get
        End Property

        Public ReadOnly Property RakeCorrectionColumn() As DataColumn
            Get
                Return m_dcRakeCorrection
            End Get
        End Property

        ''' <summary>
        ''' The number of rows in the table, including rows marked deleted that are still in Rows.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row to the typed row, which works because NewRowFromBuilder creates every row;
        ''' an index outside the Rows range throws.
        ''' </summary>
        Default Overloads ReadOnly Property Item(ByVal index As Integer) As clsDrRakeCorrection
            Get
                Return CType(Me.Rows(index), clsDrRakeCorrection)
            End Get
        End Property

        ''' <summary>
        ''' Each typed event is raised by the matching override below, only when at least one
        ''' handler is attached.
        ''' </summary>
        Public Event RakeCorrectionRowChanging As RakeCorrectionRowChangeEventHandler
        Public Event RakeCorrectionRowChanged As RakeCorrectionRowChangeEventHandler
        Public Event RakeCorrectionRowDeleting As RakeCorrectionRowChangeEventHandler
        Public Event RakeCorrectionRowDeleted As RakeCorrectionRowChangeEventHandler

        Public Overloads Sub AddRakeCorrectionRow(ByVal row As clsDrRakeCorrection)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The values must be in the same order as the columns are added in InitClass: ID,
        ''' PileNumber, RakeCorrection. Rows.Add then applies the column constraints.
        ''' </summary>
        Public Overloads Function AddRakeCorrectionRow(ByVal RakeCorrectionID As System.Guid, ByVal PileNumber As String, ByVal RakeCorrection As String) As clsDrRakeCorrection
            Dim rowRakeCorrectionRow As clsDrRakeCorrection = CType(Me.NewRow, clsDrRakeCorrection)
            Dim columnValuesArray() As Object = New Object() {RakeCorrectionID, PileNumber, RakeCorrection}
            rowRakeCorrectionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRakeCorrectionRow)
            Return rowRakeCorrectionRow
        End Function

        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance and copies the columns. InitVars
        ''' is needed so the copy's fields refer to its own columns instead of being Nothing.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtRakeCorrection = CType(MyBase.Clone, clsDtRakeCorrection)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Used by the base class when it copies the table, so clones remain clsDtRakeCorrection.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtRakeCorrection
        End Function

        ''' <summary>
        ''' Looks columns up by name; a column that is absent leaves its field Nothing, and row
        ''' properties using it would then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcRakeCorrectionID = Me.Columns("RakeCorrectionID")
            Me.m_dcPileNumber = Me.Columns("PileNumber")
            Me.m_dcRakeCorrection = Me.Columns("RakeCorrection")
        End Sub

        ''' <summary>
        ''' RakeCorrectionID is a required Guid, while PileNumber and RakeCorrection are strings
        ''' that accept DBNull. The order of the Add calls fixes the ItemArray order used by
        ''' AddRakeCorrectionRow.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcRakeCorrectionID = New DataColumn("RakeCorrectionID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcRakeCorrectionID.AllowDBNull = False
            Me.Columns.Add(Me.m_dcRakeCorrectionID)
            Me.m_dcPileNumber = New DataColumn("PileNumber", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcPileNumber.AllowDBNull = True
            Me.Columns.Add(Me.m_dcPileNumber)
            Me.m_dcRakeCorrection = New DataColumn("RakeCorrection", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcRakeCorrection.AllowDBNull = True
            Me.Columns.Add(Me.m_dcRakeCorrection)
        End Sub

        Public Function NewRakeCorrectionRow() As clsDrRakeCorrection
            Return CType(Me.NewRow, clsDrRakeCorrection)
        End Function

        ''' <summary>
        ''' Makes NewRow, Fill and Rows.Add-created rows clsDrRakeCorrection instances, so the casts
        ''' in Item, NewRakeCorrectionRow and the event overrides hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrRakeCorrection(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrRakeCorrection)
        End Function

        ''' <summary>
        ''' The base call comes first, so handlers of the standard RowChanged event run before the
        ''' typed event. Checking the event's backing field skips building event args when no one
        ''' listens. The other three overrides follow the same pattern.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RakeCorrectionRowChangedEvent) Is Nothing) Then
                RaiseEvent RakeCorrectionRowChanged(Me, New clsDtRakeCorrectionRowChangeEventArgs(CType(e.Row, clsDrRakeCorrection), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RakeCorrectionRowChangingEvent) Is Nothing) Then
                RaiseEvent RakeCorrectionRowChanging(Me, New clsDtRakeCorrectionRowChangeEventArgs(CType(e.Row, clsDrRakeCorrection), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RakeCorrectionRowDeletedEvent) Is Nothing) Then
                RaiseEvent RakeCorrectionRowDeleted(Me, New clsDtRakeCorrectionRowChangeEventArgs(CType(e.Row, clsDrRakeCorrection), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RakeCorrectionRowDeletingEvent) Is Nothing) Then
                RaiseEvent RakeCorrectionRowDeleting(Me, New clsDtRakeCorrectionRowChangeEventArgs(CType(e.Row, clsDrRakeCorrection), e.Action))
            End If
        End Sub

        Public Sub RemoveRakeCorrectionRow(ByVal row As clsDrRakeCorrection)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub RakeCorrectionRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtRakeCorrectionRowChangeEventArgs)

    End Class

    ''' <summary>
    ''' Represents strongly named DataRow class.
    ''' </summary>
    Partial Friend Class clsDrRakeCorrection
        Inherits DataRow

        Private m_dtRakeCorrection As clsDtRakeCorrection

        ''' <summary>
        ''' The builder comes from the owning table, so Me.Table is a clsDtRakeCorrection and this
        ''' cast is cached for the property accessors.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtRakeCorrection = CType(Me.Table, clsDtRakeCorrection)
        End Sub

        ''' <summary>
        ''' The column does not accept DBNull, so the cast to Guid normally succeeds for a row held
        ''' in the table.
        ''' </summary>
        Property RakeCorrectionID() As System.Guid
            Get
                Return CType(Me(Me.m_dtRakeCorrection.RakeCorrectionIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtRakeCorrection.RakeCorrectionIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Reading DBNull makes the String cast throw InvalidCastException, which is rewrapped as
        ''' StrongTypingException. Callers should test IsPileNumberNull before reading.
        ''' </summary>
        Property PileNumber() As String
            Get
                Try
                    Return CType(Me(Me.m_dtRakeCorrection.PileNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PileNumber' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtRakeCorrection.PileNumberColumn) = value
            End Set
        End Property

        Public Function IsPileNumberNull() As Boolean
            Return Me.IsNull(Me.m_dtRakeCorrection.PileNumberColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, which the column allows because AllowDBNull is True in InitClass.
        ''' </summary>
        Public Sub SetPileNumberNull()
            Me(Me.m_dtRakeCorrection.PileNumberColumn) = System.Convert.DBNull
        End Sub

    End Class

#End Region

End Class
