' Stands in for Infragistics (the vendor's WinForms controls): the UltraWinGrid object model
' (layout, override, bands, columns, headers, groups, rows, cells, selection, filters, event
' arguments and enums). The UltraGrid control in Grid.vb maps it onto a DataGridView.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

#Region "Enums"
    Public Enum Activation
        AllowEdit = 0
        NoEdit = 2
        Disabled = 3
    End Enum

    Public Enum AllowAddNew
        [Default] = 0
        Yes = 1
        No = 2
    End Enum

    Public Enum AllowColMoving
        [Default] = 0
        NotAllowed = 1
        WithinBand = 2
    End Enum

    Public Enum AllowColSwapping
        [Default] = 0
        NotAllowed = 1
        WithinBand = 2
    End Enum

    Public Enum AllowMultiCellOperation
        [Default] = 0
        Copy = 2
    End Enum

    Public Enum AutoFitStyle
        None = 0
        ResizeAllColumns = 1
        ExtendLastColumn = 2
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        RowSelect = 2
        CellSelect = 3
        EditAndSelectText = 4
    End Enum

    Public Enum ColumnStyle
        [Default] = 0
        [Date] = 2
        CheckBox = 40
    End Enum

    Public Enum FixedRowSortOrder
        [Default] = 0
        Sorted = 1
        FixOrder = 2
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        [Select] = 1
        SortSingle = 2
        SortMulti = 3
    End Enum

    Public Enum LabelPosition
        [Default] = 0
        Top = 2
    End Enum

    Public Enum MergedCellContentArea
        [Default] = 0
        VisibleRect = 2
    End Enum

    Public Enum RowFilterMode
        [Default] = 0
        AllRowsInBand = 1
    End Enum

    Public Enum RowLayoutStyle
        None = 0
        ColumnLayout = 1
        GroupLayout = 2
    End Enum

    Public Enum RowSizing
        [Default] = 0
        AutoFree = 4
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill = 1
    End Enum

    Public Enum ScrollStyle
        Immediate = 1
    End Enum

    Public Enum SelectType
        [Default] = 0
        None = 1
        [Single] = 2
        Extended = 3
    End Enum

    Public Enum SortIndicator
        Ascending = 1
    End Enum

    Public Enum UltraGridAction
        AboveCell = 1
        BelowCell = 2
        NextCell = 3
        PrevCell = 4
        EnterEditMode = 5
        ExitEditMode = 6
        CommitRow = 7
        Copy = 8
        CopySelectionToClipboard = 9
    End Enum

    Public Enum ViewStyleBand
        OutlookGroupBy = 2
    End Enum

    Public Enum FilterComparisionOperator
        Equals = 0
        NotEquals = 1
    End Enum
#End Region

#Region "Event arguments"
    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell As UltraGridCell
    End Class

    Public Class BeforeCellUpdateEventArgs
        Inherits CancelEventArgs

        Public Sub New(cell As UltraGridCell, newValue As Object)
            Me.Cell = cell
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property Cell As UltraGridCell
        Public ReadOnly Property NewValue As Object
    End Class

    Public Class BeforeRowFilterChangedEventArgs
        Inherits CancelEventArgs

        Public Sub New(newColumnFilter As ColumnFilter)
            Me.NewColumnFilter = newColumnFilter
        End Sub

        Public ReadOnly Property NewColumnFilter As ColumnFilter
    End Class

    Public Class AfterRowFilterChangedEventArgs
        Inherits EventArgs

        Public Sub New(column As UltraGridColumn, newColumnFilter As ColumnFilter)
            Me.Column = column
            Me.NewColumnFilter = newColumnFilter
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property NewColumnFilter As ColumnFilter
    End Class

    Public Class AfterRowFilterDropDownPopulateEventArgs
        Inherits EventArgs

        Public Sub New(column As UltraGridColumn, valueList As ValueList)
            Me.Column = column
            Me.ValueList = valueList
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property ValueList As ValueList
    End Class
#End Region

#Region "Layout, override, bands"
    ''' <summary>Settings shared by the layout and by each band; a band's own setting wins.</summary>
    Public Class UltraGridOverride
        Friend Grid As UltraGrid
        Private m_allowUpdate, m_allowDelete, m_rowSelectors As DefaultableBoolean
        Private m_cellClick As CellClickAction
        Private m_selectRow As SelectType
        Private m_headerClick As HeaderClickAction
        Private m_colMoving As AllowColMoving
        Private m_rowSizing As RowSizing

        Private Sub Changed()
            If Grid IsNot Nothing Then Grid.SyncLayout()
        End Sub

        Public Property AllowUpdate As DefaultableBoolean
            Get
                Return m_allowUpdate
            End Get
            Set(value As DefaultableBoolean)
                m_allowUpdate = value : Changed()
            End Set
        End Property

        Public Property AllowDelete As DefaultableBoolean
            Get
                Return m_allowDelete
            End Get
            Set(value As DefaultableBoolean)
                m_allowDelete = value : Changed()
            End Set
        End Property

        Public Property RowSelectors As DefaultableBoolean
            Get
                Return m_rowSelectors
            End Get
            Set(value As DefaultableBoolean)
                m_rowSelectors = value : Changed()
            End Set
        End Property

        Public Property CellClickAction As CellClickAction
            Get
                Return m_cellClick
            End Get
            Set(value As CellClickAction)
                m_cellClick = value : Changed()
            End Set
        End Property

        Public Property SelectTypeRow As SelectType
            Get
                Return m_selectRow
            End Get
            Set(value As SelectType)
                m_selectRow = value : Changed()
            End Set
        End Property

        Public Property HeaderClickAction As HeaderClickAction
            Get
                Return m_headerClick
            End Get
            Set(value As HeaderClickAction)
                m_headerClick = value : Changed()
            End Set
        End Property

        Public Property AllowColMoving As AllowColMoving
            Get
                Return m_colMoving
            End Get
            Set(value As AllowColMoving)
                m_colMoving = value : Changed()
            End Set
        End Property

        Public Property RowSizing As RowSizing
            Get
                Return m_rowSizing
            End Get
            Set(value As RowSizing)
                m_rowSizing = value : Changed()
            End Set
        End Property

        Public Property HeaderAppearance As New Appearance()
        Public Property CellAppearance As New Appearance()
        Public Property RowAppearance As New Appearance()
        Public Property ActiveCellAppearance As New Appearance()
        Public Property ActiveRowAppearance As New Appearance()
        Public Property SelectedRowAppearance As New Appearance()
        Public Property CardAreaAppearance As New Appearance()
        Public Property GroupByRowAppearance As New Appearance()
        Public Property TemplateAddRowAppearance As New Appearance()
        Public Property WrapHeaderText As DefaultableBoolean
        Public Property AllowRowFiltering As DefaultableBoolean
        Public Property RowFilterMode As RowFilterMode
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColSwapping As AllowColSwapping
        Public Property AllowMultiCellOperations As AllowMultiCellOperation
        Public Property AllowRowLayoutColMoving As Layout.GridBagLayoutAllowMoving
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellPadding As Integer
        Public Property FixedRowSortOrder As FixedRowSortOrder
        Public Property HeaderStyle As HeaderStyle
        Public Property MergedCellContentArea As MergedCellContentArea
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
        Public Property ActiveAppearancesEnabled As DefaultableBoolean
        Public Property SelectedAppearancesEnabled As DefaultableBoolean
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property PromptAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property Hidden As Boolean
    End Class

    Public Class BandsCollection
        Friend ReadOnly List As New List(Of UltraGridBand)
        Private ReadOnly m_layout As UltraGridLayout

        Friend Sub New(layout As UltraGridLayout)
            m_layout = layout
        End Sub

        ''' <summary>Band 0 exists from the start, so code may set it up before binding.</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                If index = 0 AndAlso List.Count = 0 Then Attach(New UltraGridBand("Band 0", -1))
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Friend Sub Attach(band As UltraGridBand)
            band.Layout = m_layout
            band.Override.Grid = m_layout.Grid
            ' Only one band is kept here: attaching replaces band 0. The library's layout holds a
            ' band for each level of a hierarchical data source, so in this stub any index above 0
            ' is out of range.
            If List.Count = 0 Then List.Add(band) Else List(0) = band
        End Sub
    End Class

    ''' <summary>Designer bands: the band given becomes band 0 of the layout.</summary>
    Public Class BandsSerializer
        Private ReadOnly m_layout As UltraGridLayout

        Friend Sub New(layout As UltraGridLayout)
            m_layout = layout
        End Sub

        Public Sub Add(band As UltraGridBand)
            m_layout.Bands.Attach(band)
        End Sub
    End Class

    Public Class UltraGridLayout
        Friend ReadOnly Grid As UltraGrid
        Private m_autoFit As AutoFitStyle

        Friend Sub New(grid As UltraGrid)
            Me.Grid = grid
            Bands = New BandsCollection(Me)
            BandsSerializer = New BandsSerializer(Me)
            Override = New UltraGridOverride() With {.Grid = grid}
        End Sub

        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property BandsSerializer As BandsSerializer
        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property GroupByBox As New GroupByBox()
        Public Property Appearance As New Appearance()
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand
        Public Property ScrollBarLook As UltraWinScrollBar.ScrollBarLook
        Public Property DefaultSelectedBackColor As Color
        Public Property SelectionOverlayColor As Color
        Public Property SelectionOverlayBorderColor As Color

        Public Property AutoFitStyle As AutoFitStyle
            Get
                Return m_autoFit
            End Get
            Set(value As AutoFitStyle)
                m_autoFit = value
                Grid.SyncLayout()
            End Set
        End Property

        ''' <summary>Forgets the bands with their columns, groups, sorting and filters.</summary>
        Public Sub ResetBands()
            Bands.List.Clear()
            Grid.SyncLayout()
        End Sub
    End Class

    Public Class UltraGridBand
        Friend Layout As UltraGridLayout
        Friend ReadOnly Filters As New Dictionary(Of String, ColumnFilter)(StringComparer.OrdinalIgnoreCase)
        Friend GroupByKey As String
        Friend GroupByDescending As Boolean
        Private m_style As RowLayoutStyle

        ''' <summary>
        ''' The parent index is ignored in this stub. In the library it names the band's parent
        ''' band, with -1 for the root band.
        ''' </summary>
        Public Sub New(key As String, parentIndex As Integer)
            Me.Key = key
            Columns = New ColumnsCollection(Me)
            SortedColumns = New SortedColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property Groups As New GroupsCollection()
        Public ReadOnly Property Override As New UltraGridOverride()
        Public ReadOnly Property SortedColumns As SortedColumnsCollection

        Public Property RowLayoutStyle As RowLayoutStyle
            Get
                Return m_style
            End Get
            Set(value As RowLayoutStyle)
                m_style = value
                If Grid IsNot Nothing Then Grid.SyncLayout()
            End Set
        End Property

        Friend ReadOnly Property Grid As UltraGrid
            Get
                Return If(Layout Is Nothing, Nothing, Layout.Grid)
            End Get
        End Property

        ''' <summary>Adds a new row to the bound list and makes it the active row.</summary>
        Public Function AddNew() As UltraGridRow
            Return Grid.AddNewRow()
        End Function
    End Class

    Public Class ColumnsCollection
        Friend ReadOnly List As New List(Of UltraGridColumn)
        Private ReadOnly m_band As UltraGridBand

        Friend Sub New(band As UltraGridBand)
            m_band = band
        End Sub

        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Dim c = Find(key)
                If c Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return c
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Friend Function Find(key As String) As UltraGridColumn
            Return List.FirstOrDefault(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Sub Add(column As UltraGridColumn)
            column.Band = m_band
            List.Add(column)
        End Sub

        Public Sub AddRange(columns As Object())
            For Each c In columns
                Add(DirectCast(c, UltraGridColumn))
            Next
        End Sub
    End Class

    Public Class SortedColumnsCollection
        Private ReadOnly m_band As UltraGridBand

        Friend Sub New(band As UltraGridBand)
            m_band = band
        End Sub

        ''' <summary>Sorts the rows by the column; with groupBy the band's top-level rows become
        ''' one UltraGridGroupByRow per value of the column.</summary>
        Public Sub Add(key As String, descending As Boolean, groupBy As Boolean)
            Dim col = m_band.Columns(key)
            If groupBy Then m_band.GroupByKey = col.Key : m_band.GroupByDescending = descending
            If m_band.Grid IsNot Nothing Then m_band.Grid.SortBy(col, descending)
        End Sub
    End Class
#End Region

#Region "Columns, headers, groups"
    Public Class ColumnHeader
        Private ReadOnly m_column As UltraGridColumn
        Private m_caption As String
        Private m_position As Integer = -1

        Friend Sub New(column As UltraGridColumn)
            m_column = column
        End Sub

        ''' <summary>The header text; the column key until set.</summary>
        Public Property Caption As String
            Get
                Return If(m_caption, m_column.Key)
            End Get
            Set(value As String)
                m_caption = value
                m_column.Apply()
            End Set
        End Property

        Public Property VisiblePosition As Integer
            Get
                Return m_position
            End Get
            Set(value As Integer)
                m_position = value
                m_column.Apply()
            End Set
        End Property

        Public Property Appearance As New Appearance()
    End Class

    Public Class RowLayoutColumnInfo
        Friend Owner As UltraGridColumn
        Private m_parent As UltraGridGroup

        Public Property OriginX As Integer
        Public Property OriginY As Integer
        Public Property SpanX As Integer
        Public Property SpanY As Integer
        Public Property LabelPosition As LabelPosition

        ''' <summary>The group whose header is drawn over this column (or over this group).</summary>
        Public Property ParentGroup As UltraGridGroup
            Get
                Return m_parent
            End Get
            Set(value As UltraGridGroup)
                m_parent = value
                If Owner IsNot Nothing AndAlso Owner.Band IsNot Nothing AndAlso Owner.Band.Grid IsNot Nothing Then Owner.Band.Grid.SyncLayout()
            End Set
        End Property
    End Class

    Public Class UltraGridGroup
        Friend Sub New(key As String, caption As String)
            Me.Key = key
            Me.Caption = caption
        End Sub

        Public ReadOnly Property Key As String
        Public Property Caption As String
        Public ReadOnly Property RowLayoutGroupInfo As New RowLayoutColumnInfo()

        ''' <summary>The chain of groups from the outermost down to this one.</summary>
        Friend Function Chain() As List(Of UltraGridGroup)
            Dim l As New List(Of UltraGridGroup)
            Dim g = Me
            While g IsNot Nothing AndAlso Not l.Contains(g)
                l.Insert(0, g)
                g = g.RowLayoutGroupInfo.ParentGroup
            End While
            Return l
        End Function
    End Class

    Public Class GroupsCollection
        Inherits List(Of UltraGridGroup)

        Public Overloads Function Add(key As String, caption As String) As UltraGridGroup
            Dim g As New UltraGridGroup(key, caption)
            MyBase.Add(g)
            Return g
        End Function
    End Class

    Public Class UltraGridColumn
        Friend Band As UltraGridBand
        Friend View As DataGridViewColumn
        Private m_hidden As Boolean
        Private m_width As Integer
        Private m_format As String
        Private m_activation As Activation
        Private m_style As ColumnStyle
        Private m_multiLine As DefaultableBoolean
        Private m_formula As String

        Public Sub New(key As String)
            Me.Key = key
            Header = New ColumnHeader(Me)
            RowLayoutColumnInfo = New RowLayoutColumnInfo() With {.Owner = Me}
        End Sub

        ''' <summary>
        ''' Only the key and the hidden flag are kept. The index, value list, sort index and sort
        ''' indicator passed in are ignored here, unlike the library's column, which takes them up.
        ''' </summary>
        Public Sub New(key As String, index As Integer, valueList As Object, sortIndex As Integer, sortIndicator As SortIndicator, hidden As Boolean)
            Me.New(key)
            m_hidden = hidden
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As ColumnHeader
        Public ReadOnly Property RowLayoutColumnInfo As RowLayoutColumnInfo
        Public Property MaskInput As String
        Friend Property DataColumnType As Type = GetType(Object)

        Public ReadOnly Property DataType As Type
            Get
                Return DataColumnType
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return m_hidden
            End Get
            Set(value As Boolean)
                m_hidden = value : Apply()
                If Band IsNot Nothing AndAlso Band.Grid IsNot Nothing Then Band.Grid.SyncLayout()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return If(View IsNot Nothing, View.Width, m_width)
            End Get
            Set(value As Integer)
                m_width = value : Apply()
            End Set
        End Property

        Friend ReadOnly Property WidthSet As Boolean
            Get
                Return m_width > 0
            End Get
        End Property

        Public Property Format As String
            Get
                Return m_format
            End Get
            Set(value As String)
                m_format = value : Apply()
            End Set
        End Property

        Public Property CellActivation As Activation
            Get
                Return m_activation
            End Get
            Set(value As Activation)
                m_activation = value : Apply()
            End Set
        End Property

        Public Property Style As ColumnStyle
            Get
                Return m_style
            End Get
            Set(value As ColumnStyle)
                m_style = value : Apply()
            End Set
        End Property

        Public Property CellMultiLine As DefaultableBoolean
            Get
                Return m_multiLine
            End Get
            Set(value As DefaultableBoolean)
                m_multiLine = value : Apply()
            End Set
        End Property

        ''' <summary>A formula over other columns ([Key] references); the calc manager of the grid
        ''' works it out for every row.</summary>
        Public Property Formula As String
            Get
                Return m_formula
            End Get
            Set(value As String)
                m_formula = value
                If Band IsNot Nothing AndAlso Band.Grid IsNot Nothing Then Band.Grid.Recalculate(Nothing)
            End Set
        End Property

        ''' <summary>Pushes the column settings onto its DataGridView column.</summary>
        Friend Sub Apply()
            If View Is Nothing Then Return
            View.Visible = Not m_hidden
            If m_width > 0 Then View.Width = m_width
            View.HeaderText = Header.Caption
            View.DefaultCellStyle.Format = If(m_format, If(m_style = ColumnStyle.Date, "d", ""))
            View.ReadOnly = m_activation = Activation.NoEdit OrElse m_activation = Activation.Disabled
            If m_multiLine <> DefaultableBoolean.Default Then View.DefaultCellStyle.WrapMode = If(m_multiLine = DefaultableBoolean.True, DataGridViewTriState.True, DataGridViewTriState.False)
            If Header.VisiblePosition >= 0 AndAlso View.DataGridView IsNot Nothing Then
                View.DisplayIndex = Math.Min(Header.VisiblePosition, View.DataGridView.Columns.Count - 1)
            End If
        End Sub
    End Class
#End Region

#Region "Rows and cells"
    Public Class UltraGridCell
        Public Sub New(row As UltraGridRow, column As UltraGridColumn)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn

        ''' <summary>The value in the bound row (DBNull when empty); setting it raises
        ''' BeforeCellUpdate and AfterCellUpdate.</summary>
        Public Property Value As Object
            Get
                Return Row.Grid.GetValue(Row.View, Column)
            End Get
            Set(value As Object)
                Row.Grid.SetValue(Me, value, True)
            End Set
        End Property

        ''' <summary>This cell's own look (kept by the grid with the bound row, so it survives sorting).</summary>
        Public ReadOnly Property Appearance As Appearance
            Get
                Return Row.Grid.CellLook(Row.View, Column.Key, True)
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly m_row As UltraGridRow

        Friend Sub New(row As UltraGridRow)
            m_row = row
        End Sub

        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(m_row, m_row.Grid.Band0.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridCell
            Get
                Return New UltraGridCell(m_row, m_row.Grid.Band0.Columns(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_row.Grid.Band0.Columns.Count
            End Get
        End Property
    End Class

    ''' <summary>A data row of the grid (one DataGridView row).</summary>
    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGrid
        Friend ReadOnly View As DataGridViewRow

        Friend Sub New(grid As UltraGrid, view As DataGridViewRow)
            Me.Grid = grid
            Me.View = view
        End Sub

        Public ReadOnly Property Cells As CellsCollection
            Get
                Return New CellsCollection(Me)
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return View.Index
            End Get
        End Property

        Public Overridable ReadOnly Property IsGroupByRow As Boolean
            Get
                Return False
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return Grid.IsHidden(View)
            End Get
            Set(value As Boolean)
                Grid.SetHidden(View, value)
            End Set
        End Property

        Public Overridable Property Selected As Boolean
            Get
                Return View.Selected
            End Get
            Set(value As Boolean)
                View.Selected = value
            End Set
        End Property

        ''' <summary>True when the row is the active row; setting it activates the row.</summary>
        Public Overridable Property Activated As Boolean
            Get
                Return Grid.View.CurrentRow Is View
            End Get
            Set(value As Boolean)
                If value Then Grid.Activate(View)
            End Set
        End Property

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim r = TryCast(obj, UltraGridRow)
            Return r IsNot Nothing AndAlso r.View Is View
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return View.GetHashCode()
        End Function
    End Class

    ''' <summary>The rows sharing one value of the band's group-by column. The DataGridView draws no
    ''' group-by line: the group is shown as its rows (only the first while collapsed), and selecting
    ''' or activating it selects or activates its rows.</summary>
    Public Class UltraGridGroupByRow
        Inherits UltraGridRow

        Friend Sub New(grid As UltraGrid, value As Object, rows As List(Of UltraGridRow))
            MyBase.New(grid, rows(0).View)
            Me.Value = value
            Me.Rows = New RowsCollection(grid, rows)
            ChildBands.Add(New UltraGridChildBand(Me.Rows))
        End Sub

        Public Overrides ReadOnly Property IsGroupByRow As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property Value As Object
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property ChildBands As New ChildBandsCollection()

        Public Property Expanded As Boolean
            Get
                Return Not Grid.IsCollapsed(Value)
            End Get
            Set(value As Boolean)
                Grid.SetExpanded(Me.Value, value)
            End Set
        End Property

        Public Overrides Property Selected As Boolean
            Get
                Return Rows.Items().Any(Function(r) r.Selected)
            End Get
            Set(value As Boolean)
                For Each r In Rows.Items()
                    r.Selected = value
                Next
            End Set
        End Property

        ''' <summary>Setting it activates the group's first row (from any thread, as a worker may).</summary>
        Public Overrides Property Activated As Boolean
            Get
                Return Rows.Items().Any(Function(r) r.Activated)
            End Get
            Set(value As Boolean)
                If Grid.InvokeRequired Then
                    Grid.Invoke(Sub() Activated = value)
                ElseIf value Then
                    Rows.Items()(0).Activated = True
                End If
            End Set
        End Property
    End Class

    Public Class UltraGridChildBand
        Friend Sub New(rows As RowsCollection)
            Me.Rows = rows
        End Sub

        Public ReadOnly Property Rows As RowsCollection
    End Class

    Public Class ChildBandsCollection
        Inherits List(Of UltraGridChildBand)
    End Class

    ''' <summary>The grid's top-level rows (its group-by rows while the band is grouped), or the
    ''' rows of one group.</summary>
    Public Class RowsCollection
        Implements IEnumerable

        Private ReadOnly m_grid As UltraGrid
        Private ReadOnly m_rows As List(Of UltraGridRow)

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        Friend Sub New(grid As UltraGrid, rows As List(Of UltraGridRow))
            m_grid = grid
            m_rows = rows
        End Sub

        Friend Function Items() As List(Of UltraGridRow)
            If m_rows IsNot Nothing Then Return m_rows
            If m_grid Is Nothing Then Return New List(Of UltraGridRow)
            Dim groups = m_grid.GroupRows()
            Return If(groups Is Nothing, m_grid.AllRows(), groups.Cast(Of UltraGridRow)().ToList())
        End Function

        Private ReadOnly Property Plain As Boolean
            Get
                Return m_rows Is Nothing AndAlso m_grid IsNot Nothing AndAlso m_grid.GroupRows() Is Nothing
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(Plain, m_grid.RowCount, Items().Count)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return If(Plain, New UltraGridRow(m_grid, m_grid.View.Rows(index)), Items()(index))
            End Get
        End Property

        ''' <summary>All rows as an array (the runtime type is UltraGridRow()).</summary>
        Public ReadOnly Property All As Object()
            Get
                Return Items().ToArray()
            End Get
        End Property

        ''' <summary>Rows that pass the column filters (groups with such a row).</summary>
        Public ReadOnly Property FilteredInRowCount As Integer
            Get
                Return Items().Where(Function(r) If(r.IsGroupByRow, DirectCast(r, UltraGridGroupByRow).Rows.FilteredInRowCount > 0, m_grid.PassesFilters(r))).Count()
            End Get
        End Property

        Public ReadOnly Property VisibleRowCount As Integer
            Get
                Return Items().Where(Function(r) If(r.IsGroupByRow, DirectCast(r, UltraGridGroupByRow).Rows.VisibleRowCount > 0, r.View.Visible)).Count()
            End Get
        End Property

        ''' <summary>
        ''' The recursive flag is ignored, and the call expands every group of the grid even when it
        ''' is made on one group's rows. The library expands only the rows of this collection, and
        ''' their descendants when recursive is true.
        ''' </summary>
        Public Sub ExpandAll(recursive As Boolean)
            If m_grid IsNot Nothing Then m_grid.SetAllExpanded(True)
        End Sub

        ''' <summary>
        ''' As with ExpandAll, the recursive flag is ignored and every group of the grid collapses,
        ''' whichever collection the call is made on, unlike the library, which acts on this
        ''' collection's rows.
        ''' </summary>
        Public Sub CollapseAll(recursive As Boolean)
            If m_grid IsNot Nothing Then m_grid.SetAllExpanded(False)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items().GetEnumerator()
        End Function
    End Class

    Public Class RowEnumerator
        Implements IEnumerator

        Private ReadOnly m_rows As List(Of UltraGridRow)
        Private m_index As Integer = -1

        Friend Sub New(rows As List(Of UltraGridRow))
            m_rows = rows
        End Sub

        Public ReadOnly Property Current As Object Implements IEnumerator.Current
            Get
                Return m_rows(m_index)
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            m_index += 1
            Return m_index < m_rows.Count
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            m_index = -1
        End Sub
    End Class

    Public Class SelectedRowsCollection
        Implements IEnumerable

        Private ReadOnly m_grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            m_grid = grid
        End Sub

        ''' <summary>The selected rows; while the band is grouped, the groups with a selected row.</summary>
        Private Function Items() As List(Of UltraGridRow)
            Dim groups = m_grid.GroupRows()
            If groups IsNot Nothing Then Return groups.Where(Function(g) g.Selected).Cast(Of UltraGridRow)().ToList()
            Return m_grid.View.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
                OrderBy(Function(r) r.Index).Select(Function(r) New UltraGridRow(m_grid, r)).ToList()
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return If(m_grid.GroupRows() Is Nothing, m_grid.View.SelectedRows.Count, Items().Count)
            End Get
        End Property

        Public Sub AddRange(rows As Object())
            For Each r As UltraGridRow In rows
                r.Selected = True
            Next
        End Sub

        Public Function GetEnumerator() As RowEnumerator
            Return New RowEnumerator(Items())
        End Function

        Private Function GetEnumeratorCore() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Selected
        Friend Sub New(grid As UltraGrid)
            Rows = New SelectedRowsCollection(grid)
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
    End Class
#End Region

#Region "Filters"
    ''' <summary>One test of a cell value. Subclasses may override MeetsCriteria.</summary>
    Public Class FilterCondition
        Public Sub New(column As UltraGridColumn, comparisionOperator As FilterComparisionOperator, compareValue As Object)
            Me.Column = column
            Me.ComparisionOperator = comparisionOperator
            Me.CompareValue = compareValue
        End Sub

        ''' <summary>Copies another condition.</summary>
        Public Sub New(source As FilterCondition)
            Me.New(source.Column, source.ComparisionOperator, source.CompareValue)
        End Sub

        Public Property Column As UltraGridColumn
        Public Property ComparisionOperator As FilterComparisionOperator
        Public Property CompareValue As Object

        Public Overridable Function MeetsCriteria(row As UltraGridRow) As Boolean
            Dim v = row.Cells(Column.Key).Value
            Dim blankV = v Is Nothing OrElse TypeOf v Is DBNull
            Dim blankC = CompareValue Is Nothing OrElse TypeOf CompareValue Is DBNull
            Dim same = If(blankV OrElse blankC, blankV = blankC, CompareValues(v, CompareValue) = 0)
            ' Any operator other than Equals counts as NotEquals. The library's operator enum also
            ' has comparisons such as LessThan, GreaterThan, Like and StartsWith, which this stub
            ' neither defines nor tests.
            Return If(ComparisionOperator = FilterComparisionOperator.Equals, same, Not same)
        End Function

        ''' <summary>Numbers and dates compare by value, anything else as text ignoring case.</summary>
        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return Date.Compare(CDate(a), CDate(b))
            Dim x, y As Double
            If Double.TryParse(Convert.ToString(a, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, x) AndAlso
               Double.TryParse(Convert.ToString(b, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, y) Then
                Return x.CompareTo(y)
            End If
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class FilterConditionsCollection
        Inherits List(Of FilterCondition)

        Public ReadOnly Property All As Object()
            Get
                Return ToArray()
            End Get
        End Property
    End Class

    ''' <summary>The filter of one column: a row passes when it meets any of the conditions.</summary>
    Public Class ColumnFilter
        Public Sub New(column As UltraGridColumn)
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property FilterConditions As New FilterConditionsCollection()

        Friend Function Passes(row As UltraGridRow) As Boolean
            ' Conditions are always joined by OR here, with no setting to change it, whereas the
            ' library lets a column filter's conditions be joined by either AND or OR.
            Return FilterConditions.Count = 0 OrElse FilterConditions.Any(Function(c) c.MeetsCriteria(row))
        End Function
    End Class
#End Region

End Namespace
