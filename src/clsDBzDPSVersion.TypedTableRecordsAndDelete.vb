' Provides a typed DataTable and DataRow for the zDPSVersion table, plus shared methods that read
' and delete its rows on SQL Server. The table class creates four columns and keeps references to
' them in fields; each row keeps a reference to its table and reads and writes values through
' those fields. GetRecord and GetRecordLike turn the names of the parameters passed in into a
' WHERE clause, then fill a new dataset under the table name "zDPSVersion". The Delete overloads
' remove one row by ID, either on a connection they open themselves or on one the caller supplies,
' optionally inside the caller's transaction. Every database method rethrows ThreadAbortException
' unchanged and wraps any other error in an ApplicationException that keeps the original as its
' inner exception.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient


Imports System.ComponentModel


Partial Friend NotInheritable Class clsDBzDPSVersion

#Region " Data structures "

    ''' <summary>
    ''' Column fields are set either by InitClass, which creates the columns, or by InitVars, which
    ''' finds existing columns by name, so the names used in both methods must stay the same.
    ''' </summary>
    Friend Class clsDtzDPSVersion
        Inherits TypedTableBase(Of clsDrzDPSVersion)

        ''' <summary>
        ''' These references are Nothing until InitClass or InitVars runs, and every typed property
        ''' on the row reads through them.
        ''' </summary>
        Private m_dcDPSVersionID As DataColumn
        Private m_dcDPSVersionName As DataColumn
        Private m_dcDatabaseVersion As DataColumn
        Private m_dcIsActive As DataColumn

        ''' <summary>
        ''' Builds the full schema, so a table made this way is ready for rows without InitVars.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "zDPSVersion"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings and adds no columns, so the column fields stay Nothing
        ''' until InitVars runs. CaseSensitive, Locale and Namespace are copied only when they
        ''' differ from the owning dataset's values, and table.DataSet must not be Nothing or these
        ''' comparisons throw.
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
        ''' The base constructor restores the columns from the serialized data, and InitVars then
        ''' points the fields at them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property DPSVersionIDColumn() As DataColumn
            Get
                Return m_dcDPSVersionID
            End Get
        End Property

        Public ReadOnly Property DPSVersionNameColumn() As DataColumn
            Get
                Return m_dcDPSVersionName
            End Get
        End Property

        Public ReadOnly Property DatabaseVersionColumn() As DataColumn
            Get
                Return m_dcDatabaseVersion
            End Get
        End Property

        Public ReadOnly Property IsActiveColumn() As DataColumn
            Get
                Return m_dcIsActive
            End Get
        End Property

        ''' <summary>
        ''' Counts every row in the collection, including rows marked Deleted whose changes have not
        ''' yet been accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row this table creates a
        ''' clsDrzDPSVersion. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrzDPSVersion
            Get
                Return CType(Me.Rows(index), clsDrzDPSVersion)
            End Get
        End Property

        ''' <summary>
        ''' Each event is raised by the matching On* override after the base DataTable event has
        ''' run, so untyped handlers run before typed ones.
        ''' </summary>
        Public Event zDPSVersionRowChanging As zDPSVersionRowChangeEventHandler
        Public Event zDPSVersionRowChanged As zDPSVersionRowChangeEventHandler
        Public Event zDPSVersionRowDeleting As zDPSVersionRowChangeEventHandler
        Public Event zDPSVersionRowDeleted As zDPSVersionRowChangeEventHandler

        Public Overloads Sub AddzDPSVersionRow(ByVal row As clsDrzDPSVersion)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The array order must match the column order set by InitClass: ID, name, database
        ''' version, flag. For example, (3, "A", "B", True) yields a row with DPSVersionID 3 and
        ''' IsActive True. InitClass declares no key, so the table accepts duplicate IDs.
        ''' </summary>
        Public Overloads Function AddzDPSVersionRow(ByVal DPSVersionID As Integer, _
            ByVal DPSVersionName As String, ByVal DatabaseVersion As String, ByVal IsActive As Boolean) As clsDrzDPSVersion
            Dim rowclsDrzDPSVersion As clsDrzDPSVersion = CType(Me.NewRow, clsDrzDPSVersion)
            Dim columnValuesArray() As Object = New Object() {DPSVersionID, DPSVersionName, DatabaseVersion, IsActive}
            rowclsDrzDPSVersion.ItemArray = columnValuesArray
            Me.Rows.Add(rowclsDrzDPSVersion)
            Return rowclsDrzDPSVersion
        End Function

        ''' <summary>
        ''' InitVars points the column fields at the clone's own columns, so the clone's rows do not
        ''' read the source table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtzDPSVersion = CType(MyBase.Clone, clsDtzDPSVersion)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base class calls this when it needs a new empty table of the same type, for example
        ''' during Clone.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtzDPSVersion
        End Function

        ''' <summary>
        ''' Each lookup is by name, so a column missing from a deserialized or copied schema leaves
        ''' its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            m_dcDPSVersionID = Me.Columns("DPSVersionID")
            m_dcDPSVersionName = Me.Columns("DPSVersionName")
            m_dcDatabaseVersion = Me.Columns("DatabaseVersion")
            m_dcIsActive = Me.Columns("IsActive")
        End Sub
        ''' <summary>
        ''' Only DPSVersionID rejects DBNull. The other three columns accept it, which is why the
        ''' row class offers Is*Null and Set*Null methods for exactly those three.
        ''' </summary>
        Private Sub InitClass()
            m_dcDPSVersionID = New DataColumn("DPSVersionID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            m_dcDPSVersionID.AllowDBNull = False
            Me.Columns.Add(m_dcDPSVersionID)

            m_dcDPSVersionName = New DataColumn("DPSVersionName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dcDPSVersionName.AllowDBNull = True
            Me.Columns.Add(m_dcDPSVersionName)

            m_dcDatabaseVersion = New DataColumn("DatabaseVersion", GetType(System.String), Nothing, System.Data.MappingType.Element)
            m_dcDatabaseVersion.AllowDBNull = True
            Me.Columns.Add(m_dcDatabaseVersion)

            m_dcIsActive = New DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            m_dcIsActive.AllowDBNull = True
            Me.Columns.Add(m_dcIsActive)

        End Sub

        Public Function NewzDPSVersionRow() As clsDrzDPSVersion
            Return CType(Me.NewRow, clsDrzDPSVersion)
        End Function
        ''' <summary>
        ''' Making every row a clsDrzDPSVersion is what lets Item, NewzDPSVersionRow and the event
        ''' overrides cast rows without failing.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrzDPSVersion(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrzDPSVersion)
        End Function

        ''' <summary>
        ''' The base call comes first so that the DataTable's own RowChanged handlers and its change
        ''' processing run before the typed event.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent zDPSVersionRowChanged(Me, New clsDtzDPSVersionRowChangeEventArgs(CType(e.Row, clsDrzDPSVersion), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent zDPSVersionRowChanging(Me, New clsDtzDPSVersionRowChangeEventArgs(CType(e.Row, clsDrzDPSVersion), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent zDPSVersionRowDeleted(Me, New clsDtzDPSVersionRowChangeEventArgs(CType(e.Row, clsDrzDPSVersion), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent zDPSVersionRowDeleting(Me, New clsDtzDPSVersionRowChangeEventArgs(CType(e.Row, clsDrzDPSVersion), e.Action))
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the table altogether instead of marking it Deleted, so
        ''' an adapter update sees no delete for it.
        ''' </summary>
        Public Sub RemovezDPSVersionRow(ByVal row As clsDrzDPSVersion)
            Me.Rows.Remove(row)
        End Sub

        Public Delegate Sub zDPSVersionRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtzDPSVersionRowChangeEventArgs)

    End Class

    ''' <summary>
    ''' The table reference is cast once, at construction, and every property then goes through that
    ''' table's column fields.
    ''' </summary>
    Friend Class clsDrzDPSVersion
        Inherits DataRow

        Private m_dtzDPSVersion As clsDtzDPSVersion

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            m_dtzDPSVersion = CType(Me.Table, clsDtzDPSVersion)
        End Sub

        ''' <summary>
        ''' Unlike the other getters, this cast is not wrapped in a Try, so reading a new row before
        ''' an ID is assigned raises InvalidCastException directly.
        ''' </summary>
        Public Property DPSVersionID() As Integer
            Get
                Return CType(Me(m_dtzDPSVersion.DPSVersionIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(m_dtzDPSVersion.DPSVersionIDColumn) = Value
            End Set
        End Property
        ''' <summary>
        ''' A DBNull value fails the cast to String, and the getter turns that into a
        ''' StrongTypingException, so callers check IsDPSVersionNameNull first.
        ''' </summary>
        Public Property DPSVersionName() As String
            Get
                Try
                    Return CType(Me(m_dtzDPSVersion.DPSVersionNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'DPSVersionName' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(m_dtzDPSVersion.DPSVersionNameColumn) = Value
            End Set
        End Property
        Public Function IsDPSVersionNameNull() As Boolean
            Return Me.IsNull(m_dtzDPSVersion.DPSVersionNameColumn)
        End Function
        Public Sub SetDPSVersionNameNull()
            Me(m_dtzDPSVersion.DPSVersionNameColumn) = System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' Follows the same rule as DPSVersionName: check IsDatabaseVersionNull before reading, or
        ''' a DBNull value raises StrongTypingException.
        ''' </summary>
        Public Property DatabaseVersion() As String
            Get
                Try
                    Return CType(Me(m_dtzDPSVersion.DatabaseVersionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'DatabaseVersion' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(m_dtzDPSVersion.DatabaseVersionColumn) = Value
            End Set
        End Property
        Public Function IsDatabaseVersionNull() As Boolean
            Return Me.IsNull(m_dtzDPSVersion.DatabaseVersionColumn)
        End Function
        Public Sub SetDatabaseVersionNull()
            Me(m_dtzDPSVersion.DatabaseVersionColumn) = System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' A DBNull value cannot be cast to Boolean, so callers must check IsIsActiveNull before
        ''' reading. This is the only nullable column that is not a string.
        ''' </summary>
        Public Property IsActive() As Boolean
            Get
                Try
                    Return CType(Me(m_dtzDPSVersion.IsActiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'IsActive' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(m_dtzDPSVersion.IsActiveColumn) = Value
            End Set
        End Property
        Public Function IsIsActiveNull() As Boolean
            Return Me.IsNull(m_dtzDPSVersion.IsActiveColumn)
        End Function
        Public Sub SetIsActiveNull()
            Me(m_dtzDPSVersion.IsActiveColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Carries the typed row and the DataRowAction copied from the base event, so handlers can read
    ''' the row without casting.
    ''' </summary>
    Friend Class clsDtzDPSVersionRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrzDPSVersion
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrzDPSVersion, ByVal action As DataRowAction)
            eventRow = row
            eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrzDPSVersion
            Get
                Return eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return eventAction
            End Get
        End Property

    End Class

#End Region

    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion
        Try
            Dim arlcolWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                ' The name serves as both the SQL placeholder and the source of the column name,
                ' so the leading '@' must be there for the placeholder to bind.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends, so "@IsActive" becomes the column name
                ' IsActive.
                arlcolWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            If arlcolWhere.Count > 0 Then strSQL &= " WHERE " & Strings.Join(arlcolWhere.ToArray, " AND ")

            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddRange throws if any of these parameters already belongs to another command,
                ' so callers pass new SqlParameter objects on each call.
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    Dim dstData As New clsDszDPSVersion
                    ' Fill opens a closed connection for the call and closes it again afterwards,
                    ' and it loads the rows into the dataset table named "zDPSVersion".
                    daAdapter.Fill(dstData, "zDPSVersion")
                    Return dstData
                End Using
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDszDPSVersion
        Try
            Dim arlcolWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"
            Dim spParam As SqlParameter

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    arlcolWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    arlcolWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            If arlcolWhere.Count > 0 Then strSQL &= " WHERE " & Strings.Join(arlcolWhere.ToArray, " AND ")

            Using cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmSelect)
                    Dim dstData As New clsDszDPSVersion
                    daAdapter.Fill(dstData, "zDPSVersion")
                    Return dstData
                End Using
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens and closes its own connection from g_strConnectionString. The affected-row count is
    ''' ignored, so an ID that does not exist deletes nothing and raises no error.
    ''' </summary>
    Public Shared Sub Delete(ByVal intDPSVersionID As Int32)
        Try
            Dim strSQL As String = "DELETE FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"

            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmDelete As New SqlCommand(strSQL, cnConnection)
                    cmDelete.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                    cmDelete.ExecuteNonQuery()
                End Using
                cnConnection.Close()
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.Delete: Error deleting data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's connection, which must already be open. The command is given no
    ''' transaction, so it fails if that connection has a pending local transaction; the overload
    ''' below covers that case.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Int32)
        Try
            Dim strSQL As String = "DELETE FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"
            Using cmDelete As New SqlCommand(strSQL, scConnection)
                cmDelete.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                cmDelete.ExecuteNonQuery()
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.Delete: Error deleting data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the delete takes effect only if the caller commits,
    ''' and the caller must also roll back on failure.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDPSVersionID As Int32)
        Try
            Dim strSQL As String = "DELETE FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"
            Using cmDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                cmDelete.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                cmDelete.ExecuteNonQuery()
            End Using

        Catch tae As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBzDPSVersion.Delete: Error deleting data from table ""zDPSVersion"": " & ex.Message, ex)
        End Try
    End Sub

End Class
