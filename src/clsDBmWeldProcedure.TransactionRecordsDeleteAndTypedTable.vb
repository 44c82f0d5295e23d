' Reads and deletes rows of the SQL Server table mWeldProcedure and defines the strongly typed
' table, row and event-argument classes that hold those rows in memory. Each query method builds a
' SELECT, binds its values as SqlParameters, fills a new clsDsmWeldProcedure under the table name
' "mWeldProcedure" and returns it, while the Delete overloads differ only in who supplies the
' connection and transaction. Every typed row is created by the typed table's NewRowFromBuilder
' and reads its columns through the table's column fields, so InitClass or InitVars must have set
' those fields before any row property is used. Failures are rewrapped as ApplicationException
' with the method name, except thread aborts, which pass through unchanged.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Partial Friend NotInheritable Class clsDBmWeldProcedure

    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure

        Try
            Dim lstPredicates As New System.Collections.Generic.List(Of String)()

            Dim strSelect As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each spParam As SqlParameter In aspParams
                ' The parameter name is pasted into the SQL both as the column and as the
                ' placeholder, so it must carry the '@' that SqlCommand expects for the
                ' placeholder.
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only String values get LIKE, so any wildcards such as '%' or '_' must already be
                ' in the value the caller passes; every other type is compared with '='.
                If TypeOf spParam.Value Is String Then
                    lstPredicates.Add("[" & spParam.ParameterName.Trim(CChar("@")) & "] LIKE " & spParam.ParameterName)

                Else
                    lstPredicates.Add("[" & spParam.ParameterName.Trim(CChar("@")) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstPredicates.Count > 0 Then strSelect &= " WHERE " & Join(lstPredicates.ToArray, " AND ")
            ' The sort text is pasted into the SQL rather than passed as a parameter, so only a list
            ' of column names with ASC or DESC is allowed. For example,
            ' "[WeldProcedure] DESC, [WeldProcedureID]" passes, while anything containing ';', a
            ' quote, '--' or other words is rejected. An empty string also passes and leaves the
            ' rows unsorted.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' A Nothing or blank sort string adds no ORDER BY, so the database's row order is
            ' returned.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                ' The same SqlParameter objects used to build the predicates are bound to the
                ' command, so their names and the placeholders in the text always match.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpFill As New SqlDataAdapter(cmdSelect)
                    Dim dsReturn As New clsDsmWeldProcedure()
                    ' The connection and transaction come from the caller and are not opened or
                    ' closed here; the adapter uses them as it finds them, and the transaction
                    ' must belong to that connection.
                    adpFill.Fill(dsReturn, "mWeldProcedure")
                    Return dsReturn
                End Using
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetches the single row with the given key into a new data set; if no row matches, the
    ''' returned table is empty rather than Nothing.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid) As clsDsmWeldProcedure

        Try
            ' Runs the same query with the same parameter as the Guid overload of GetRecord.
            Dim strSelect As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"
            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                cmdSelect.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                Using adpFill As New SqlDataAdapter(cmdSelect)
                    Dim dsReturn As New clsDsmWeldProcedure()
                    adpFill.Fill(dsReturn, "mWeldProcedure")
                    Return dsReturn
                End Using
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same lookup as GetDataSet, so callers can use either name; the result is a whole data set,
    ''' not a row.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid) As clsDsmWeldProcedure

        Try
            Dim strSelect As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"
            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                cmdSelect.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                Using adpFill As New SqlDataAdapter(cmdSelect)
                    Dim dsReturn As New clsDsmWeldProcedure()
                    adpFill.Fill(dsReturn, "mWeldProcedure")
                    Return dsReturn
                End Using
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure

        Try
            Dim lstPredicates As New System.Collections.Generic.List(Of String)()

            Dim strSelect As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstPredicates.Add("[" & spParam.ParameterName.Trim(CChar("@")) & "] = " & spParam.ParameterName)
            Next

            ' Passing no parameters leaves out the WHERE clause, so every row in the table is
            ' returned.
            If lstPredicates.Count > 0 Then strSelect &= " WHERE " & Join(lstPredicates.ToArray, " AND ")

            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpFill As New SqlDataAdapter(cmdSelect)
                    Dim dsReturn As New clsDsmWeldProcedure()
                    adpFill.Fill(dsReturn, "mWeldProcedure")
                    Return dsReturn
                End Using
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same predicate building as GetDataSetLikeSort but with no ORDER BY, so string parameters are
    ''' matched with LIKE and all others with '='.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure

        Try
            Dim lstPredicates As New System.Collections.Generic.List(Of String)()

            Dim strSelect As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstPredicates.Add("[" & spParam.ParameterName.Trim(CChar("@")) & "] LIKE " & spParam.ParameterName)

                Else
                    lstPredicates.Add("[" & spParam.ParameterName.Trim(CChar("@")) & "] = " & spParam.ParameterName)
                End If

            Next

            If lstPredicates.Count > 0 Then strSelect &= " WHERE " & Join(lstPredicates.ToArray, " AND ")

            Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpFill As New SqlDataAdapter(cmdSelect)
                    Dim dsReturn As New clsDsmWeldProcedure()
                    adpFill.Fill(dsReturn, "mWeldProcedure")
                    Return dsReturn
                End Using
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Deletes by key on a connection of its own, opened from g_strConnectionString and closed by
    ''' the Using block, so it cannot take part in a caller's transaction.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidWeldProcedureID As Guid)

        Try
            Dim strDelete As String = "DELETE FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"
            Using scDigitalPiling As New SqlConnection(g_strConnectionString)
                scDigitalPiling.Open()
                Using cmdDelete As New SqlCommand(strDelete, scDigitalPiling)
                    cmdDelete.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    ' The affected row count is ignored, so deleting a key that does not exist
                    ' completes without error.
                    cmdDelete.ExecuteNonQuery()
                End Using
                scDigitalPiling.Close()
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Delete: Error deleting data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the caller's open connection without a transaction; if that connection has a pending
    ''' local transaction, SqlCommand refuses to run, so the three-argument overload must be used
    ''' instead.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidWeldProcedureID As Guid)

        Try
            Dim strDelete As String = "DELETE FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            Using cmdDelete As New SqlCommand(strDelete, scConnection)
                cmdDelete.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                cmdDelete.ExecuteNonQuery()
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Delete: Error deleting data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes inside the caller's transaction, so the delete is undone if that transaction is
    ''' rolled back.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldProcedureID As Guid)

        Try
            Dim strDelete As String = "DELETE FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"
            Using cmdDelete As New SqlCommand(strDelete, scConnection, stTransaction)
                cmdDelete.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                cmdDelete.ExecuteNonQuery()
            End Using

        Catch ex1 As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.Delete: Error deleting data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns only the names, sorted by name, in an untyped DataTable named "mWeldProcedure",
    ''' using a connection opened and closed here.
    ''' </summary>
    Public Shared Function GetWeldProcedureList() As DataTable

        Try
            Dim strSelect As String = "SELECT [WeldProcedure] FROM [mWeldProcedure]" & " ORDER BY [WeldProcedure]"

            Using scDigitalPiling As New SqlConnection(g_strConnectionString)
                scDigitalPiling.Open()

                Using cmdSelect As New SqlCommand(strSelect, scDigitalPiling)

                    Using adpFill As New SqlDataAdapter(cmdSelect)
                        Dim dtReturn As New DataTable("mWeldProcedure")

                        adpFill.Fill(dtReturn)
                        Return dtReturn
                    End Using
                End Using

                scDigitalPiling.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetWeldProcedureList: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)
        End Try

    End Function

#Region "Class mWeldProcedure : DataTable"
    ''' <summary>
    ''' Typed DataTable whose rows are clsDrmWeldProcedure, with one Guid key column and one
    ''' nullable string column.
    ''' </summary>
    Friend Class clsDtmWeldProcedure
        Inherits TypedTableBase(Of clsDrmWeldProcedure)


        ''' <summary>
        ''' Kept in step with the table's real columns by InitClass or InitVars; the row properties
        ''' read through these fields, so they must be set before rows are used.
        ''' </summary>
        Private m_dcWeldProcedureID As DataColumn
        Private m_dcWeldProcedure As DataColumn

        ''' <summary>
        ''' Creates the two columns between BeginInit and EndInit, so the table is ready for rows as
        ''' soon as construction ends.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "mWeldProcedure"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies the source table's name, prefix and capacity, and copies case sensitivity, locale
        ''' and namespace only where the source differs from its data set. The source table must
        ''' belong to a DataSet, because its DataSet settings are read here; no columns are created
        ''' by this constructor.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName

            If ( _
                table.CaseSensitive <> table.DataSet.CaseSensitive) Then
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
        ''' binds the column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)

            Me.InitVars()

        End Sub


        Public ReadOnly Property WeldProcedureIDColumn() As DataColumn
            Get
                Return Me.m_dcWeldProcedureID
            End Get
        End Property

        Public ReadOnly Property WeldProcedureColumn() As DataColumn
            Get
                Return Me.m_dcWeldProcedure
            End Get
        End Property

        ''' <summary>
        ''' Same number as Rows.Count.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder makes every row of this table a
        ''' clsDrmWeldProcedure.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrmWeldProcedure
            Get
                Return CType(Me.Rows(index), clsDrmWeldProcedure)
            End Get
        End Property

        Public Event mWeldProcedureRowChanging As mWeldProcedureRowChangeEventHandler

        Public Event mWeldProcedureRowChanged As mWeldProcedureRowChangeEventHandler

        Public Event mWeldProcedureRowDeleting As mWeldProcedureRowChangeEventHandler

        Public Event mWeldProcedureRowDeleted As mWeldProcedureRowChangeEventHandler


        Public Overloads Sub AddmWeldProcedureRow(ByVal row As clsDrmWeldProcedure)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The array order must match the column order set in InitClass: the ID first, then the
        ''' name. For example, passing a new Guid and "Butt" gives a row whose WeldProcedureID is
        ''' that Guid and whose WeldProcedure is "Butt".
        ''' </summary>
        Public Overloads Function AddmWeldProcedureRow(ByVal WeldProcedureID As Guid, ByVal WeldProcedure As String) As clsDrmWeldProcedure
            Dim rowmWeldProcedureRow As clsDrmWeldProcedure = CType(Me.NewRow, clsDrmWeldProcedure)
            Dim columnValuesArray() As Object = New Object() {WeldProcedureID, WeldProcedure}
            rowmWeldProcedureRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowmWeldProcedureRow)
            Return rowmWeldProcedureRow
        End Function

        ''' <summary>
        ''' The base clone is built through CreateInstance, and InitVars then points the column
        ''' fields at the clone's own columns, found by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDtmWeldProcedure = CType(MyBase.Clone, clsDtmWeldProcedure)
            cln.InitVars()

            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDtmWeldProcedure()
        End Function

        ''' <summary>
        ''' Looks up the columns by name, so it only works after columns named "WeldProcedureID" and
        ''' "WeldProcedure" exist in the table.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcWeldProcedureID = MyBase.Columns("WeldProcedureID")
            Me.m_dcWeldProcedure = MyBase.Columns("WeldProcedure")
        End Sub

        ''' <summary>
        ''' The ID column is not nullable while the name column is, which is why the row class
        ''' offers null checks only for WeldProcedure.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcWeldProcedureID = New DataColumn("WeldProcedureID", GetType(Guid), Nothing, MappingType.Element)
            Me.m_dcWeldProcedureID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcWeldProcedureID)
            Me.m_dcWeldProcedure = New DataColumn("WeldProcedure", GetType(String), Nothing, MappingType.Element)
            Me.m_dcWeldProcedure.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcWeldProcedure)

        End Sub

        Public Function NewmWeldProcedureRow() As clsDrmWeldProcedure
            Return CType(Me.NewRow, clsDrmWeldProcedure)

        End Function

        ''' <summary>
        ''' Called by NewRow and by adapters when they fill the table, so every row added to this
        ''' table is of the typed row class.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New clsDrmWeldProcedure(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(clsDrmWeldProcedure)
        End Function

        ''' <summary>
        ''' The base handler runs first, then the typed event is raised with the row cast to the
        ''' typed row class and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent mWeldProcedureRowChanged(Me, New clsDtmWeldProcedureRowChangeEventArgs(CType(e.Row, clsDrmWeldProcedure), e.Action))
        End Sub


        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent mWeldProcedureRowChanging(Me, New clsDtmWeldProcedureRowChangeEventArgs(CType(e.Row, clsDrmWeldProcedure), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent mWeldProcedureRowDeleted(Me, New clsDtmWeldProcedureRowChangeEventArgs(CType(e.Row, clsDrmWeldProcedure), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent mWeldProcedureRowDeleting(Me, New clsDtmWeldProcedureRowChangeEventArgs(CType(e.Row, clsDrmWeldProcedure), e.Action))
        End Sub

        Public Sub RemovemWeldProcedureRow(ByVal row As clsDrmWeldProcedure)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Handler signature shared by all four row events of this table.
        ''' </summary>
        Public Delegate Sub mWeldProcedureRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtmWeldProcedureRowChangeEventArgs)

    End Class
#End Region

#Region "Class mWeldProcedure : DataRow"
    ''' <summary>
    ''' Typed row whose properties read and write the columns of the clsDtmWeldProcedure that
    ''' created it.
    ''' </summary>
    Friend Class clsDrmWeldProcedure
        Inherits DataRow

        Private m_dtmWeldProcedure As clsDtmWeldProcedure

        ''' <summary>
        ''' The owning table is cached once here, so every property access uses that table's column
        ''' fields.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtmWeldProcedure = CType(Me.Table, clsDtmWeldProcedure)
        End Sub

        Public Property WeldProcedureID() As Guid
            Get
                ' The cast never meets DBNull under the table's own schema, since InitClass makes
                ' the ID column non-nullable.
                Return CType(Me(Me.m_dtmWeldProcedure.WeldProcedureIDColumn), Guid)
            End Get
            Set(ByVal Value As Guid)
                Me(Me.m_dtmWeldProcedure.WeldProcedureIDColumn) = Value
            End Set
        End Property

        Public Property WeldProcedure() As String
            Get
                Try
                    ' Casting a DBNull value to String raises InvalidCastException, which is
                    ' turned into StrongTypingException; call IsWeldProcedureNull first to avoid
                    ' it.
                    Return CType(Me(Me.m_dtmWeldProcedure.WeldProcedureColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'WeldProcedure' in table 'dtDataTable' is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.m_dtmWeldProcedure.WeldProcedureColumn) = Value
            End Set
        End Property

        Public Function IsWeldProcedureNull() As Boolean
            Return Me.IsNull(Me.m_dtmWeldProcedure.WeldProcedureColumn)
        End Function

        Public Sub SetWeldProcedureNull()
            ' Stores DBNull in the column, which the column allows because it was created
            ' nullable.
            Me(Me.m_dtmWeldProcedure.WeldProcedureColumn) = System.Convert.DBNull
        End Sub

    End Class
#End Region

#Region "Class mWeldProcedure : EventArgs"
    ''' <summary>
    ''' Carries the typed row and the DataRowAction of a change to the typed table's row events.
    ''' </summary>
    Friend Class clsDtmWeldProcedureRowChangeEventArgs
        Inherits EventArgs

        Private eventRow As clsDrmWeldProcedure
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As clsDrmWeldProcedure, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As clsDrmWeldProcedure
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
#End Region

End Class
