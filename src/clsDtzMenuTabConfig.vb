' Typed DataTable for zMenuTabConfig that defines the columns MenuID, MenuConfigID, MenuName and
' IsActive, creates clsDrzMenuTabConfig rows, and re-raises the base row events as typed events.
' The public constructor creates the columns in InitClass. The serialization constructor and Clone
' instead rebind the column fields by name through InitVars, because the columns already exist at
' that point. Rows reach their data through these cached column fields, so the fields must be set
' before any row accessor runs.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.Serialization
Partial Class clsDBzMenuTabConfig
	Inherits Object

	''' <summary>
	''' Represents the strongly named DataTable class.
	''' </summary>
	Friend Class clsDtzMenuTabConfig
		Inherits System.Data.TypedTableBase(Of clsDrzMenuTabConfig)

		''' <summary>
		''' Cached column objects, returned by the *Column properties and used by every row
		''' accessor; InitClass or InitVars sets them.
		''' </summary>
		Private m_dcMenuID As System.Data.DataColumn
		Private m_dcMenuConfigID As System.Data.DataColumn
		Private m_dcMenuName As System.Data.DataColumn
		Private m_dcIsActive As System.Data.DataColumn

		Public Sub New()
			MyBase.New()
			Me.TableName = "zMenuTabConfig"
			Me.BeginInit()
			Me.InitClass()
			Me.EndInit()
		End Sub

		''' <summary>
		''' Copies table-level settings only where they differ from the table's DataSet, so
		''' table.DataSet must not be Nothing. This constructor creates no columns, and the column
		''' fields stay unset.
		''' </summary>
		Friend Sub New(ByVal table As System.Data.DataTable)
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
		''' The base constructor restores the columns from the serialized data, so only the cached
		''' fields need rebinding here.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			Me.InitVars()
		End Sub

		Public ReadOnly Property MenuIDColumn() As System.Data.DataColumn
			Get
				Return Me.m_dcMenuID
			End Get
		End Property

		Public ReadOnly Property MenuConfigIDColumn() As System.Data.DataColumn
			Get
				Return Me.m_dcMenuConfigID
			End Get
		End Property

		Public ReadOnly Property MenuNameColumn() As System.Data.DataColumn
			Get
				Return Me.m_dcMenuName
			End Get
		End Property

		Public ReadOnly Property IsActiveColumn() As System.Data.DataColumn
			Get
				Return Me.m_dcIsActive
			End Get
		End Property

		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property

		''' <summary>
		''' Casts the row at the index to the typed row; the base Rows collection throws for any
		''' index outside 0 to Count - 1.
		''' </summary>
		Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrzMenuTabConfig
			Get
				Return CType(Me.Rows(index), clsDrzMenuTabConfig)
			End Get
		End Property

		Public Event zMenuTabConfigRowChanging As zMenuTabConfigRowChangeEventHandler

		Public Event zMenuTabConfigRowChanged As zMenuTabConfigRowChangeEventHandler

		Public Event zMenuTabConfigRowDeleting As zMenuTabConfigRowChangeEventHandler

		Public Event zMenuTabConfigRowDeleted As zMenuTabConfigRowChangeEventHandler

		Public Overloads Sub AddzMenuTabConfigRow(ByVal row As clsDrzMenuTabConfig)
			Me.Rows.Add(row)
		End Sub
        ''' <summary>
        ''' ItemArray is filled by position, so the array order must match the column order set in
        ''' InitClass: MenuID, MenuConfigID, MenuName, IsActive.
        ''' </summary>
        Public Overloads Function AddzMenuTabConfigRow(ByVal MenuID As System.Guid, ByVal MenuConfigID As Integer, ByVal MenuName As String, ByVal IsActive As Boolean) As clsDrzMenuTabConfig
            Dim rowzMenuTabConfigRow As clsDrzMenuTabConfig = CType(Me.NewRow, clsDrzMenuTabConfig)
            Dim columnValuesArray() As Object = New Object() {MenuID, MenuConfigID, MenuName, IsActive}
            rowzMenuTabConfigRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowzMenuTabConfigRow)
            Return rowzMenuTabConfigRow
        End Function
        Public Overrides Function Clone() As DataTable
            ' InitVars re-reads the column fields by name from the clone, so they refer to the
            ' clone's own columns.
            Dim dt As clsDtzMenuTabConfig = CType(MyBase.Clone, clsDtzMenuTabConfig)
            dt.InitVars()
            Return dt
        End Function

		Protected Overrides Function CreateInstance() As DataTable
			Return New clsDtzMenuTabConfig()
        End Function

        ''' <summary>
        ''' Looks each column up by name; a name that is absent from Columns leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcMenuID = MyBase.Columns("MenuID")
            Me.m_dcMenuConfigID = MyBase.Columns("MenuConfigID")
            Me.m_dcMenuName = MyBase.Columns("MenuName")
            Me.m_dcIsActive = MyBase.Columns("IsActive")
        End Sub

        ''' <summary>
        ''' MenuID disallows nulls and the other three columns allow them, which matches the row
        ''' class's null checks. The order of the Add calls here fixes the ItemArray order that
        ''' AddzMenuTabConfigRow relies on.
        ''' </summary>
        Private Sub InitClass()
            Me.m_dcMenuID = New System.Data.DataColumn("MenuID", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcMenuID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcMenuID)
            Me.m_dcMenuConfigID = New System.Data.DataColumn("MenuConfigID", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.m_dcMenuConfigID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMenuConfigID)
            Me.m_dcMenuName = New System.Data.DataColumn("MenuName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.m_dcMenuName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcMenuName)
            Me.m_dcIsActive = New System.Data.DataColumn("IsActive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.m_dcIsActive.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcIsActive)
        End Sub

		Public Function NewzMenuTabConfigRow() As clsDrzMenuTabConfig
			Return CType(Me.NewRow, clsDrzMenuTabConfig)
		End Function

		''' <summary>
		''' Makes NewRow and data adapter fills create clsDrzMenuTabConfig rows, which the casts in
		''' Item and NewzMenuTabConfigRow depend on.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New clsDrzMenuTabConfig(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(clsDrzMenuTabConfig)
		End Function

		Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
			' The base handler runs first, then the typed event carries the same row, cast to the
			' typed row, and the same action.
			MyBase.OnRowChanged(e)
			RaiseEvent zMenuTabConfigRowChanged(Me, New clsDtzMenuTabConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuTabConfig), e.Action))
		End Sub

		Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowChanging(e)
			RaiseEvent zMenuTabConfigRowChanging(Me, New clsDtzMenuTabConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuTabConfig), e.Action))
		End Sub

		Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowDeleted(e)
			RaiseEvent zMenuTabConfigRowDeleted(Me, New clsDtzMenuTabConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuTabConfig), e.Action))
		End Sub

		Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
			MyBase.OnRowDeleting(e)
			RaiseEvent zMenuTabConfigRowDeleting(Me, New clsDtzMenuTabConfigRowChangeEventArgs(CType(e.Row, clsDrzMenuTabConfig), e.Action))
		End Sub

		Public Sub RemovezMenuTabConfigRow(ByVal row As clsDrzMenuTabConfig)
			Me.Rows.Remove(row)
		End Sub

        ''' <summary>
        ''' Signature shared by the four typed row events.
        ''' </summary>
        Public Delegate Sub zMenuTabConfigRowChangeEventHandler(sender As Object, e As clsDtzMenuTabConfigRowChangeEventArgs)

    End Class

End Class
