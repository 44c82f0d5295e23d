' Reads and deletes rows of the zMenuPCConfig table through ADO.NET, and defines a typed DataTable
' and DataRow for its four columns. The read methods build a SELECT over MenuID, MenuConfigID,
' MenuName and IsActive, attach the caller's SqlParameters and fill a new clsDszMenuPCConfig under
' the table name "zMenuPCConfig". Most methods run on a connection and transaction the caller
' supplies, so the caller controls opening, committing and closing. The first Delete overload is
' the exception and opens its own connection from g_strConnectionString. Every failure except a
' thread abort is rethrown as an ApplicationException that keeps the original as its inner
' exception.
Option Strict On
Option Explicit On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBzMenuPCConfig

#Region "GetData Routines"
    ''' <summary>
    ''' Returns a dataset of records from table "zMenuPCConfig" sorted by the specified 
    ''' field(s).  To sort by more than one field, use the syntax "FirstField, SecondField".  
    ''' The parameters specify the query WHERE clause.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort( _
                            ByVal strOrderBy As String, _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                              ByVal ParamArray aspParams() As SqlParameter _
                            ) As clsDszMenuPCConfig
        Try
            ' Each parameter adds one condition, and all conditions are joined with AND, so a row
            ' must match every parameter.
            Dim lstrConditions As New List(Of String)
            Dim strSQLQuery As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
            For Each spParam As SqlParameter In aspParams
                ' The column name comes from the parameter name with '@' trimmed from both ends,
                ' so every parameter name must equal a column name. For example, "@MenuName" with
                ' the value "Main%" becomes "[MenuName] LIKE @MenuName".
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values are compared with LIKE so the caller can use wildcards such as %
                ' and _. Values of any other type, such as Guid, Integer or Boolean, are compared
                ' with =.
                If TypeOf spParam.Value Is String Then
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' With no parameters no WHERE clause is added, and every row in the table is returned.
            If lstrConditions.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrConditions.ToArray(), " AND ")
            ' strOrderBy is inserted verbatim, for example "MenuName, MenuConfigID". It must name
            ' at least one column, because "ORDER BY " on its own is not valid SQL.
            strSQLQuery &= " ORDER BY " & strOrderBy

            ' Passing stTransaction enlists the read in the caller's transaction. ADO.NET refuses
            ' to run a command without it while its connection has a pending local transaction. It
            ' may be Nothing when the connection has none.
            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                ' AddRange adds the caller's own SqlParameter objects. A SqlParameter can belong
                ' to only one parameter collection, so a new set of parameters is needed for each
                ' call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    ' Assigning to the function name sets the return value. Fill adds the rows to
                    ' the table "zMenuPCConfig" and creates that table if it does not exist yet.
                    GetDataSetLikeSort = New clsDszMenuPCConfig
                    sdaDataAdapter.Fill(GetDataSetLikeSort, "zMenuPCConfig")
                End Using
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged so that it is not wrapped by the general handler
            ' below.
            Throw
        Catch eEx As Exception
            ' The wrapper keeps eEx as its inner exception, so the SQL error number and stack
            ' trace stay available to the caller.
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>
    ''' Returns a dataset of records from table "zMenuPCConfig"
    ''' from a SQL command.
    ''' </summary>
    Public Shared Overloads Function GetDataSet( _
                              ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                              ByVal guidMenuID As Guid) As clsDszMenuPCConfig
        Try
            ' AddWithValue infers the parameter type from the Guid, so @MenuID is sent as
            ' uniqueidentifier.
            Dim strSQLQuery As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
            Using cmdCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                Using sdaDataAdapter As New SqlDataAdapter(cmdCommand)
                    ' When no row has this MenuID, the result still contains the table, just with
                    ' no rows.
                    GetDataSet = New clsDszMenuPCConfig
                    sdaDataAdapter.Fill(GetDataSet, "zMenuPCConfig")
                End Using
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>
    ''' Returns all the fields in table "zMenuPCConfig" for the record specified by
    ''' the parameters.
    ''' </summary>
    Public Shared Overloads Function GetRecord( _
                              ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                              ByVal guidMenuID As Guid) As clsDszMenuPCConfig
        Try
            ' The query is the same as GetDataSet's. Nothing here limits the result to one row, so
            ' every row that shares the MenuID is returned.
            Dim strSQLQuery As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                                        "FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
            Using cmdCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                Using sdaDataAdapter As New SqlDataAdapter(cmdCommand)
                    GetRecord = New clsDszMenuPCConfig
                    sdaDataAdapter.Fill(GetRecord, "zMenuPCConfig")
                End Using
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>
    ''' Returns all the fields in table "zMenuPCConfig" for the record specified by
    ''' the parameters.
    ''' </summary>
    Public Shared Overloads Function GetRecord( _
                              ByVal scConnection As SqlConnection, _
                              ByVal stTransaction As SqlTransaction, _
                              ByVal ParamArray aspParams() As SqlParameter _
                              ) As clsDszMenuPCConfig
        Try
            Dim lstrConditions As New List(Of String)
            Dim strSQLQuery As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Unlike GetRecordLike, every value is compared with =, including strings. A value
                ' of "Main%" therefore matches only the literal text "Main%".
                lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstrConditions.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrConditions.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New clsDszMenuPCConfig
                    sdaDataAdapter.Fill(GetRecord, "zMenuPCConfig")
                End Using
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>
    ''' Returns all the fields in table "zMenuPCConfig" for the record specified by the Where 
    ''' clause.
    ''' </summary>
    Public Shared Overloads Function GetRecordLike( _
                              ByVal scConnection As SqlConnection, _
                              ByVal stTransaction As SqlTransaction, _
                              ByVal ParamArray aspParams() As SqlParameter _
                              ) As clsDszMenuPCConfig
        Try
            Dim lstrConditions As New List(Of String)
            Dim strSQLQuery As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] FROM [zMenuPCConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same LIKE-for-strings rule as GetDataSetLikeSort applies, but no ORDER BY is
                ' added, so the server chooses the row order.
                If TypeOf spParam.Value Is String Then
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrConditions.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' An empty parameter list gives an unfiltered SELECT over the whole table.
            If lstrConditions.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstrConditions.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New clsDszMenuPCConfig
                    sdaDataAdapter.Fill(GetRecordLike, "zMenuPCConfig")
                End Using
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Function
#End Region

#Region "Delete Routines"
    ''' <summary>
    ''' Deletes record(s) from table "zMenuPCConfig" based on the specified parameters.
    ''' </summary>
    Public Shared Overloads Sub Delete(ByVal guidMenuID As Guid)
        ' The affected-row count from ExecuteNonQuery is ignored, so deleting a MenuID that does
        ' not exist finishes without error.
        Try
            Dim strSQLQuery As String = "DELETE FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
            ' A private connection is opened and closed here, so this delete commits on its own
            ' and cannot be part of a caller's transaction.
            Using dbConn As New SqlClient.SqlConnection(g_strConnectionString)
                dbConn.Open()
                Using cmdCommand As New SqlCommand(strSQLQuery, dbConn)
                    cmdCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                    cmdCommand.ExecuteNonQuery()
                End Using
                dbConn.Close()
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.Delete: Error deleting data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes record(s) from table "zMenuPCConfig" based on the specified parameters.
    ''' </summary>
    Public Overloads Shared Sub Delete( _
                                ByVal scConnection As SqlConnection, _
                                ByVal guidMenuID As Guid)
        Try
            Dim strSQLQuery As String = "DELETE FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
            ' ExecuteNonQuery does not open the connection, so scConnection must already be open.
            ' If it has a pending transaction, use the overload that takes stTransaction instead.
            Using cmdCommand As New SqlCommand(strSQLQuery, scConnection)
                cmdCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.Delete: Error deleting data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes record(s) from table "zMenuPCConfig" based on the specified parameters.
    ''' </summary>
    Public Overloads Shared Sub Delete( _
                              ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                              ByVal guidMenuID As Guid)
        Try
            Dim strSQLQuery As String = "DELETE FROM [zMenuPCConfig] WHERE [MenuID] = @MenuID"
            ' The delete becomes part of stTransaction and is kept or undone by the caller's
            ' commit or rollback.
            Using cmdCommand As New SqlCommand(strSQLQuery, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@MenuID", guidMenuID)
                cmdCommand.ExecuteNonQuery()
            End Using
        Catch tEx As System.Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDBzMenuPCConfig.Delete: Error deleting data from table ""zMenuPCConfig"": " & eEx.Message, eEx)
        End Try
    End Sub
#End Region

#Region "Schema and Sub Classes"

    ''' <summary>
    ''' Columns are created in the fixed order MenuID, MenuConfigID, MenuName, IsActive.
    ''' AddzMenuPCConfigRow relies on that order when it fills ItemArray by position.
    ''' </summary>
    Friend Class clsDtzMenuPCConfig
        Inherits TypedTableBase(Of clsDrzMenuPCConfig)

        ''' <summary>
        ''' These fields hold the column objects so the row properties can index by column instead
        ''' of by name. InitClass sets them for new tables, and InitVars sets them for cloned and
        ''' deserialized ones.
        ''' </summary>
        Private m_dcMenuID As DataColumn
        Private m_dcMenuConfigID As DataColumn
        Private m_dcMenuName As DataColumn
        Private m_dcIsActive As DataColumn

        ''' <summary>
        ''' The columns are added between BeginInit and EndInit so the table finishes its setup once
        ''' all of them exist.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "zMenuPCConfig"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Only table-level settings are copied from the source table; no columns are added here.
        ''' table.DataSet is dereferenced, so the source table must belong to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are set only where the source table differs from
            ' its DataSet; otherwise this table keeps its own values.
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
        ''' The base constructor restores the columns from the serialized data, and InitVars then
        ''' points the column fields at them by name.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property MenuIDColumn() As DataColumn
            Get
                Return m_dcMenuID
            End Get
        End Property

        Public ReadOnly Property MenuConfigIDColumn() As DataColumn
            Get
                Return m_dcMenuConfigID
            End Get
        End Property

        Public ReadOnly Property MenuNameColumn() As DataColumn
            Get
                Return m_dcMenuName
            End Get
        End Property

        Public ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return m_dcIsActive
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count also counts rows in the Deleted state until AcceptChanges removes them.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' index is zero-based and out-of-range values fail inside Rows. The cast succeeds because
        ''' NewRowFromBuilder creates every row as a clsDrzMenuPCConfig.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrzMenuPCConfig
            Get
                Return CType(Me.Rows(index), clsDrzMenuPCConfig)
            End Get
        End Property

        ''' <summary>
        ''' These typed events are raised from the OnRow overrides below, after the base DataTable
        ''' events.
        ''' </summary>
        Public Event zMenuPCConfigRowChanging As zMenuPCConfigRowChangeEventHandler

        Public Event zMenuPCConfigRowChanged As zMenuPCConfigRowChangeEventHandler

        Public Event zMenuPCConfigRowDeleting As zMenuPCConfigRowChangeEventHandler

        Public Event zMenuPCConfigRowDeleted As zMenuPCConfigRowChangeEventHandler

        Public Overloads Sub AddzMenuPCConfigRow(ByVal row As clsDrzMenuPCConfig)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' No primary key or unique constraint is defined, so a row with a MenuID already in the
        ''' table is accepted.
        ''' </summary>
        Public Overloads Function AddzMenuPCConfigRow(ByVal MenuID As Guid, ByVal MenuConfigID As Integer, ByVal MenuName As String, ByVal IsActive As Boolean) As clsDrzMenuPCConfig
            Dim rowClsDrzMenuPCConfig As clsDrzMenuPCConfig = CType(Me.NewRow, clsDrzMenuPCConfig)
            ' The positions follow the column order set in InitClass; changing that order would
            ' put values into the wrong columns.
            Dim columnValuesArray() As Object = New Object() {MenuID, MenuConfigID, MenuName, IsActive}
            rowClsDrzMenuPCConfig.ItemArray = columnValuesArray
            Me.Rows.Add(rowClsDrzMenuPCConfig)
            Return rowClsDrzMenuPCConfig
        End Function

        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone copies the schema through CreateInstance. InitVars then re-reads the
            ' column fields by name so they refer to the clone's own columns.
            Dim cln As clsDtzMenuPCConfig = CType(MyBase.Clone, clsDtzMenuPCConfig)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtzMenuPCConfig()
        End Function

        ''' <summary>
        ''' Columns are looked up by name; a name the table does not contain leaves that field as
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            m_dcMenuID = Me.Columns("MenuID")
            m_dcMenuConfigID = Me.Columns("MenuConfigID")
            m_dcMenuName = Me.Columns("MenuName")
            m_dcIsActive = Me.Columns("IsActive")
        End Sub

        ''' <summary>
        ''' Only MenuID refuses DBNull. The other three columns accept it, and the row class offers
        ''' IsNull/SetNull helpers for MenuConfigID and MenuName.
        ''' </summary>
        Private Sub InitClass()
            m_dcMenuID = New DataColumn("MenuID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            m_dcMenuID.AllowDBNull = False
            Me.Columns.Add(m_dcMenuID)
            m_dcMenuConfigID = New DataColumn("MenuConfigID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            m_dcMenuConfigID.AllowDBNull = True
            Me.Columns.Add(m_dcMenuConfigID)
            m_dcMenuName = New DataColumn("MenuName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dcMenuName.AllowDBNull = True
            Me.Columns.Add(m_dcMenuName)
            m_dcIsActive = New DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            m_dcIsActive.AllowDBNull = True
            Me.Columns.Add(m_dcIsActive)
        End Sub

        Public Function NewzMenuPCConfigRow() As clsDrzMenuPCConfig
            Return CType(Me.NewRow, clsDrzMenuPCConfig)
        End Function

        ''' <summary>
        ''' The DataTable calls this for every new row, including rows created during Fill, which
        ''' makes the casts in Item and in the event handlers valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrzMenuPCConfig(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrzMenuPCConfig)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so the plain DataTable RowChanged subscribers are
            ' notified before the typed ones.
            MyBase.OnRowChanged(e)
            ' zMenuPCConfigRowChangedEvent is the backing delegate Visual Basic creates for the
            ' event. Checking it avoids building event arguments when nobody is listening.
            If (Not (Me.zMenuPCConfigRowChangedEvent) Is Nothing) Then
                RaiseEvent zMenuPCConfigRowChanged(Me, New clsDtzMenuPCConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuPCConfig), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.zMenuPCConfigRowChangingEvent) Is Nothing) Then
                RaiseEvent zMenuPCConfigRowChanging(Me, New clsDtzMenuPCConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuPCConfig), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.zMenuPCConfigRowDeletedEvent) Is Nothing) Then
                RaiseEvent zMenuPCConfigRowDeleted(Me, New clsDtzMenuPCConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuPCConfig), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.zMenuPCConfigRowDeletingEvent) Is Nothing) Then
                RaiseEvent zMenuPCConfigRowDeleting(Me, New clsDtzMenuPCConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuPCConfig), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove detaches the row at once instead of marking it Deleted, so a later adapter
        ''' update would not send a DELETE for it.
        ''' </summary>
        Public Sub RemovezMenuPCConfigRow(ByVal row As clsDrzMenuPCConfig)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The handler receives the typed row and the DataRowAction that caused the change.
        ''' </summary>
        Public Delegate Sub zMenuPCConfigRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtzMenuPCConfigRowChangeEventArgs)

    End Class

    Partial Friend Class clsDrzMenuPCConfig
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning typed table is cached so each property can reach its column objects
            ' without a name lookup.
            Me.m_dtzMenuPCConfig = CType(Me.Table, clsDtzMenuPCConfig)
        End Sub

        Public Property MenuID() As Guid
            Get
                ' MenuID does not allow DBNull, so a plain cast is enough here.
                Return CType(Me(Me.m_dtzMenuPCConfig.MenuIDColumn), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.m_dtzMenuPCConfig.MenuIDColumn) = value
            End Set
        End Property

        Public Property MenuConfigID() As Integer
            Get
                Try
                    ' A DBNull value makes the cast throw InvalidCastException, which is rethrown
                    ' as a StrongTypingException. Call IsMenuConfigIDNull first to avoid it.
                    Return CType(Me(Me.m_dtzMenuPCConfig.MenuConfigIDColumn), System.Int32)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MenuConfigID' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.m_dtzMenuPCConfig.MenuConfigIDColumn) = value
            End Set
        End Property

        Public Function IsMenuConfigIDNull() As Boolean
            Return Me.IsNull(Me.m_dtzMenuPCConfig.MenuConfigIDColumn)
        End Function

        Public Sub SetMenuConfigIDNull()
            ' Convert.DBNull stores a database null, which the Integer setter cannot express.
            Me(Me.m_dtzMenuPCConfig.MenuConfigIDColumn) = System.Convert.DBNull
        End Sub

        Public Property MenuName() As String
            Get
                Try
                    ' A DBNull MenuName throws a StrongTypingException here in the same way; call
                    ' IsMenuNameNull first to check.
                    Return CType(Me(Me.m_dtzMenuPCConfig.MenuNameColumn), System.String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MenuName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.m_dtzMenuPCConfig.MenuNameColumn) = value
            End Set
        End Property

        Public Function IsMenuNameNull() As Boolean
            Return Me.IsNull(Me.m_dtzMenuPCConfig.MenuNameColumn)
        End Function

        Public Sub SetMenuNameNull()
            Me(Me.m_dtzMenuPCConfig.MenuNameColumn) = System.Convert.DBNull
        End Sub

    End Class

#End Region

End Class
