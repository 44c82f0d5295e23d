' Stands in for Infragistics (the vendor's WinForms controls): the UltraGrid control, a UserControl
' hosting a DataGridView. Binding, column settings, appearances, group headers, row filtering,
' cell edits and their events, key navigation and formulas (through UltraCalcManager).
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinCalcManager

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>The DataGridView inside the grid; it hands arrow keys to the grid's KeyDown first,
    ''' also while a cell is being edited.</summary>
    Friend Class GridView
        Inherits DataGridView

        Friend Owner As UltraGrid

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    Dim e As New KeyEventArgs(keyData)
                    Owner.RaiseKeyDown(e)
                    If e.Handled Then Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    Public Class UltraGrid
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly View As New GridView()
        Private m_source As Object
        Private m_initializing As Boolean
        Private m_syncing As Boolean
        Private m_binding As Boolean
        Private m_quiet As Integer
        Private m_editStart As Object
        Private m_groupLevels As Integer
        Private ReadOnly m_hidden As New HashSet(Of Object)
        Private ReadOnly m_collapsed As New HashSet(Of Object)

        Public Event InitializeLayout(sender As Object, e As InitializeLayoutEventArgs)
        Public Event BeforeCellUpdate(sender As Object, e As BeforeCellUpdateEventArgs)
        Public Event AfterCellUpdate(sender As Object, e As CellEventArgs)
        Public Event InitializePrint(sender As Object, e As CancelablePrintEventArgs)
        Public Event BeforeRowFilterChanged(sender As Object, e As BeforeRowFilterChangedEventArgs)
        Public Event AfterRowFilterChanged(sender As Object, e As AfterRowFilterChangedEventArgs)
        Public Event AfterRowFilterDropDownPopulate(sender As Object, e As AfterRowFilterDropDownPopulateEventArgs)

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Selected = New Selected(Me)
            Rows = New RowsCollection(Me)
            View.Owner = Me
            View.Dock = DockStyle.Fill
            View.AllowUserToAddRows = False
            View.AllowUserToResizeRows = False
            View.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            View.EnableHeadersVisualStyles = False
            View.RowHeadersWidth = 24
            View.BackgroundColor = SystemColors.Window
            View.BorderStyle = BorderStyle.FixedSingle
            Controls.Add(View)
            AddHandler View.DataError, Sub(s, e) e.ThrowException = False
            AddHandler View.CellFormatting, AddressOf OnCellFormatting
            AddHandler View.CellPainting, AddressOf OnCellPainting
            AddHandler View.Paint, AddressOf OnViewPaint
            AddHandler View.Scroll, Sub(s, e) View.Invalidate()
            AddHandler View.ColumnHeaderMouseClick, AddressOf OnHeaderClick
            AddHandler View.CellClick, AddressOf OnCellClick
            AddHandler View.CellValidating, AddressOf OnCellValidating
            AddHandler View.CellValueChanged, AddressOf OnCellValueChanged
            AddHandler View.CellBeginEdit, Sub(s, e) m_editStart = View.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            AddHandler View.DataBindingComplete, Sub(s, e) ReapplyVisibility()
            AddHandler View.KeyDown, Sub(s, e) If e.KeyCode < Keys.Left OrElse e.KeyCode > Keys.Down Then OnKeyDown(e)
            AddHandler View.MouseUp, Sub(s, e) OnMouseUp(e)
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Selected As Selected
        Public ReadOnly Property Rows As RowsCollection
        Public Property CalcManager As UltraCalcManager

        Friend ReadOnly Property Band0 As UltraGridBand
            Get
                Return DisplayLayout.Bands(0)
            End Get
        End Property

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If DisplayLayout Is Nothing Then Return
            View.RowTemplate.Height = Font.Height + 8
            SyncLayout()
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initializing = False
            SyncLayout()
        End Sub

#Region "Binding"
        ''' <summary>A DataTable, DataSet (its first table), DataView or UltraDataSource. Each
        ''' assignment rebuilds band 0's columns (keeping the settings of columns with the same key)
        ''' and raises InitializeLayout.</summary>
        Public Property DataSource As Object
            Get
                Return m_source
            End Get
            Set(value As Object)
                If InvokeRequired Then
                    Invoke(Sub() DataSource = value)
                    Return
                End If
                m_source = value
                Dim list As Object = value
                ' Only the first table of a DataSet is bound, and its relations are not followed.
                ' Band 0 is the only band, unlike Infragistics, which shows related tables as
                ' child bands under their parent rows.
                If TypeOf value Is DataSet Then list = If(DirectCast(value, DataSet).Tables.Count > 0, DirectCast(value, DataSet).Tables(0), Nothing)
                If TypeOf value Is UltraWinDataSource.UltraDataSource Then list = DirectCast(value, UltraWinDataSource.UltraDataSource).Table
                ' A source that is neither a DataTable nor a DataView, such as a BindingSource or
                ' a plain IList, still fills the DataGridView through AutoGenerateColumns.
                ' However, BuildColumns then gets Nothing, so band 0 has no columns, and column
                ' settings, formulas, filters and sorting by group find nothing for it.
                ' Infragistics builds band columns for any bindable list.
                Dim table As DataTable = If(TypeOf list Is DataView, DirectCast(list, DataView).Table, TryCast(list, DataTable))
                m_hidden.Clear()
                m_collapsed.Clear()
                m_looks.Clear()
                m_quiet += 1
                Try
                    View.DataSource = Nothing
                    View.Columns.Clear()
                    View.AutoGenerateColumns = True
                    View.DataSource = list
                Finally
                    m_quiet -= 1
                End Try
                BuildColumns(table)
                m_binding = True
                Try
                    RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
                Finally
                    m_binding = False
                End Try
                SyncLayout()
                SizeColumns()
                If GroupColumn() IsNot Nothing Then SortBy(GroupColumn(), Band0.GroupByDescending)
                ReapplyVisibility()
                Recalculate(Nothing)
            End Set
        End Property

        Private Sub BuildColumns(table As DataTable)
            Dim band = Band0
            Dim old = band.Columns.List.ToList()
            band.Columns.List.Clear()
            For Each c As UltraGridColumn In old
                c.View = Nothing
            Next
            If table Is Nothing Then Return
            For Each dc As DataColumn In table.Columns
                Dim col = old.FirstOrDefault(Function(c) String.Equals(c.Key, dc.ColumnName, StringComparison.OrdinalIgnoreCase))
                If col Is Nothing Then col = New UltraGridColumn(dc.ColumnName)
                col.DataColumnType = dc.DataType
                band.Columns.Add(col)
                col.View = View.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(v) v.DataPropertyName = dc.ColumnName)
                If col.View IsNot Nothing Then col.View.Tag = col
            Next
        End Sub

        ''' <summary>Columns not given a width get one from their header and first rows.</summary>
        Private Sub SizeColumns()
            Using g = CreateGraphics()
                For Each col In Band0.Columns.List
                    If col.View Is Nothing OrElse col.WidthSet OrElse col.View.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill Then Continue For
                    Dim w = g.MeasureString(col.Header.Caption, Font).Width + 24
                    For i = 0 To Math.Min(View.Rows.Count, 50) - 1
                        w = Math.Max(w, g.MeasureString(FormatValue(col, GetValue(View.Rows(i), col)), Font).Width + 10)
                    Next
                    col.View.Width = CInt(Math.Min(w, 400))
                Next
            End Using
        End Sub

        ''' <summary>
        ''' This does nothing here. In Infragistics, it removes the constraints that an XML schema
        ''' loaded into the grid had put on its bands and columns.
        ''' </summary>
        Public Sub ClearXsdConstraints()
        End Sub

        ''' <summary>Ends the edit of the active cell and row, so the bound table holds the edits.</summary>
        Public Sub UpdateData()
            View.EndEdit()
            Dim cm = Manager()
            If cm Is Nothing Then Return
            cm.EndCurrentEdit()
            ' Mono's grid can show a committed new row twice; rebuilding the rows puts that right.
            If RowCount <> cm.Count Then
                cm.Refresh()
                ReapplyVisibility()
            End If
        End Sub

        Private Function Manager() As CurrencyManager
            If View.DataSource Is Nothing OrElse View.BindingContext Is Nothing Then Return Nothing
            Return TryCast(View.BindingContext(View.DataSource, View.DataMember), CurrencyManager)
        End Function

        Friend Function AddNewRow() As UltraGridRow
            Dim cm = Manager()
            If cm Is Nothing Then Return Nothing
            View.EndEdit()
            cm.AddNew()
            Dim r = View.Rows(cm.Position)
            Activate(r)
            Return New UltraGridRow(Me, r)
        End Function
#End Region

#Region "Rows, cells and values"
        Friend Function AllRows() As List(Of UltraGridRow)
            Return View.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) New UltraGridRow(Me, r)).ToList()
        End Function

        ''' <summary>The group-by rows, in the order of their first rows; Nothing while band 0 is not grouped.</summary>
        Friend Function GroupRows() As List(Of UltraGridGroupByRow)
            Dim col = GroupColumn()
            If col Is Nothing Then Return Nothing
            Return AllRows().GroupBy(Function(r) GetValue(r.View, col)).Select(Function(g) New UltraGridGroupByRow(Me, g.Key, g.ToList())).ToList()
        End Function

        Private Function GroupColumn() As UltraGridColumn
            If DisplayLayout.Bands.Count = 0 OrElse Band0.GroupByKey Is Nothing Then Return Nothing
            Return Band0.Columns.Find(Band0.GroupByKey)
        End Function

        Friend Function IsCollapsed(value As Object) As Boolean
            Return m_collapsed.Contains(value)
        End Function

        Friend Sub SetExpanded(value As Object, expanded As Boolean)
            If expanded Then m_collapsed.Remove(value) Else m_collapsed.Add(value)
            ShowRows(View.Rows.Cast(Of DataGridViewRow)())
        End Sub

        Friend Sub SetAllExpanded(expanded As Boolean)
            Dim groups = GroupRows()
            m_collapsed.Clear()
            If Not expanded AndAlso groups IsNot Nothing Then m_collapsed.UnionWith(groups.Select(Function(g) g.Value))
            ShowRows(View.Rows.Cast(Of DataGridViewRow)())
        End Sub

        Friend ReadOnly Property RowCount As Integer
            Get
                Return View.Rows.Count - If(View.AllowUserToAddRows, 1, 0)
            End Get
        End Property

        Public ReadOnly Property ActiveRow As UltraGridRow
            Get
                Dim r = View.CurrentRow
                If r Is Nothing OrElse r.Index < 0 OrElse r.IsNewRow Then Return Nothing
                ' Each read wraps the current DataGridView row in a new UltraGridRow, so two reads
                ' of ActiveRow are never the same object, and Is between them gives False. In
                ' Infragistics, a row keeps one object for as long as it exists.
                Return New UltraGridRow(Me, r)
            End Get
        End Property

        Friend Sub Activate(r As DataGridViewRow)
            Dim col = View.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault()
            If col IsNot Nothing AndAlso r.Visible Then View.CurrentCell = r.Cells(col.Index)
        End Sub

        Private Shared Function BoundRow(r As DataGridViewRow) As DataRow
            Dim drv = TryCast(r.DataBoundItem, DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        Friend Function GetValue(r As DataGridViewRow, col As UltraGridColumn) As Object
            Dim dr = BoundRow(r)
            If dr IsNot Nothing AndAlso dr.Table.Columns.Contains(col.Key) Then
                If dr.RowState = DataRowState.Deleted Then Return DBNull.Value
                Return dr(col.Key)
            End If
            Return If(col.View Is Nothing, Nothing, r.Cells(col.View.Index).Value)
        End Function

        ''' <summary>Writes a value to the bound row; with events, BeforeCellUpdate may cancel it and
        ''' AfterCellUpdate follows.</summary>
        Friend Sub SetValue(cell As UltraGridCell, value As Object, raise As Boolean)
            If raise Then
                Dim b As New BeforeCellUpdateEventArgs(cell, value)
                RaiseEvent BeforeCellUpdate(Me, b)
                If b.Cancel Then Return
            End If
            Dim dr = BoundRow(cell.Row.View)
            m_quiet += 1
            Try
                If dr IsNot Nothing AndAlso dr.Table.Columns.Contains(cell.Column.Key) Then
                    dr(cell.Column.Key) = If(value, DBNull.Value)
                ElseIf cell.Column.View IsNot Nothing Then
                    cell.Row.View.Cells(cell.Column.View.Index).Value = value
                End If
            Finally
                m_quiet -= 1
            End Try
            If raise Then RaiseEvent AfterCellUpdate(Me, New CellEventArgs(cell))
        End Sub

        ''' <summary>A formula result, typed for the column; a row that had no pending changes is
        ''' left without them, so a worked-out value is not taken for an edit to save.</summary>
        Friend Sub SetFormulaValue(cell As UltraGridCell, value As Object)
            Dim target = cell.Column.DataType
            Dim v = value
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "" AndAlso target IsNot GetType(String)) Then
                v = DBNull.Value
            ElseIf target IsNot GetType(Object) AndAlso Not target.IsInstanceOfType(v) Then
                Try
                    v = Convert.ChangeType(v, target, Globalization.CultureInfo.CurrentCulture)
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                    v = DBNull.Value
                End Try
            End If
            If Equals(GetValue(cell.Row.View, cell.Column), v) Then Return
            Dim dr = BoundRow(cell.Row.View)
            Dim clean = dr IsNot Nothing AndAlso dr.RowState = DataRowState.Unchanged AndAlso Not dr.HasVersion(DataRowVersion.Proposed)
            Try
                SetValue(cell, v, True)
            Catch ex As ReadOnlyException
                Return
            End Try
            If clean AndAlso dr.RowState = DataRowState.Modified Then dr.AcceptChanges()
        End Sub

        Friend Function FormatValue(col As UltraGridColumn, v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim f = If(col.View Is Nothing, Nothing, col.View.DefaultCellStyle.Format)
            If Not String.IsNullOrEmpty(f) AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(f, Nothing)
            Return v.ToString()
        End Function

        ''' <summary>Works out the formula columns of one row, or of all rows when none is given.</summary>
        Friend Sub Recalculate(row As UltraGridRow)
            If CalcManager Is Nothing OrElse m_quiet > 0 OrElse m_binding OrElse Not Band0.Columns.List.Any(Function(c) Not String.IsNullOrEmpty(c.Formula)) Then Return
            CalcManager.Calculate(Me, If(row Is Nothing, AllRows(), New List(Of UltraGridRow) From {row}))
        End Sub

        Private Sub OnCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If m_quiet > 0 OrElse e.RowIndex < 0 OrElse Not View.IsCurrentCellDirty Then Return
            Dim col = TryCast(View.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            If col Is Nothing Then Return
            Dim b As New BeforeCellUpdateEventArgs(New UltraGridCell(New UltraGridRow(Me, View.Rows(e.RowIndex)), col), e.FormattedValue)
            RaiseEvent BeforeCellUpdate(Me, b)
            If b.Cancel Then View.CancelEdit()
        End Sub

        ''' <summary>A user's edit: once the grid has finished committing it, AfterCellUpdate is
        ''' raised and the row's formulas are worked out again.</summary>
        Private Sub OnCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If m_quiet > 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim col = TryCast(View.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            If col Is Nothing Then Return
            Dim r = View.Rows(e.RowIndex)
            ' Mono commits every ended edit, changed or not; an edit left as it was is no update.
            If View.IsCurrentCellInEditMode AndAlso Equals(r.Cells(e.ColumnIndex).Value, m_editStart) Then Return
            Dim done As Action = Sub()
                                     If r.Index < 0 OrElse r.DataGridView Is Nothing Then Return
                                     Dim row As New UltraGridRow(Me, r)
                                     RaiseEvent AfterCellUpdate(Me, New CellEventArgs(New UltraGridCell(row, col)))
                                     Recalculate(row)
                                 End Sub
            If IsHandleCreated Then BeginInvoke(done) Else done()
        End Sub

        Private Sub OnCellClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse View.ReadOnly Then Return
            If Setting(Function(o) o.CellClickAction, CellClickAction.Default) = CellClickAction.EditAndSelectText Then View.BeginEdit(True)
        End Sub
#End Region

#Region "Hidden rows and filters"
        Private ReadOnly m_looks As New Dictionary(Of Object, Dictionary(Of String, Appearance))

        Friend Function CellLook(r As DataGridViewRow, key As String, create As Boolean) As Appearance
            Dim rowKey = If(CObj(BoundRow(r)), r)
            Dim cells As Dictionary(Of String, Appearance) = Nothing
            If Not m_looks.TryGetValue(rowKey, cells) Then
                If Not create Then Return Nothing
                cells = New Dictionary(Of String, Appearance)(StringComparer.OrdinalIgnoreCase)
                m_looks(rowKey) = cells
            End If
            Dim a As Appearance = Nothing
            If Not cells.TryGetValue(key, a) AndAlso create Then
                a = New Appearance()
                cells(key) = a
            End If
            Return a
        End Function

        Friend Function IsHidden(r As DataGridViewRow) As Boolean
            Return m_hidden.Contains(If(CObj(BoundRow(r)), r))
        End Function

        Friend Sub SetHidden(r As DataGridViewRow, value As Boolean)
            Dim key = If(CObj(BoundRow(r)), r)
            If value Then m_hidden.Add(key) Else m_hidden.Remove(key)
            ShowRow(r)
        End Sub

        Friend Function PassesFilters(row As UltraGridRow) As Boolean
            Return Band0.Filters.Values.All(Function(f) f.Passes(row))
        End Function

        Private Sub ShowRow(r As DataGridViewRow)
            ShowRows({r})
        End Sub

        ''' <summary>Shows the rows that pass and are not folded into a collapsed group, hides the
        ''' others. The active row must move to a shown row before it is hidden (the data binding
        ''' refuses to hide its current row).</summary>
        Private Sub ShowRows(rows As IEnumerable(Of DataGridViewRow))
            Dim folded As New HashSet(Of DataGridViewRow)
            If m_collapsed.Count > 0 Then
                For Each g In If(GroupRows(), New List(Of UltraGridGroupByRow)).Where(Function(x) m_collapsed.Contains(x.Value))
                    ' A collapsed group keeps its first data row shown and hides only the rest,
                    ' since no separate group-by row exists among the DataGridView rows. In
                    ' Infragistics, each group is headed by its own group-by row, and collapsing
                    ' it hides all of the group's data rows.
                    folded.UnionWith(g.Rows.Items().Skip(1).Select(Function(r) r.View))
                Next
            End If
            Dim want = rows.Where(Function(r) Not r.IsNewRow).ToDictionary(Function(r) r, Function(r) Not IsHidden(r) AndAlso Not folded.Contains(r) AndAlso PassesFilters(New UltraGridRow(Me, r)))
            For Each kv In want.Where(Function(x) x.Value AndAlso Not x.Key.Visible)
                kv.Key.Visible = True
            Next
            Dim cur = View.CurrentRow
            If cur IsNot Nothing AndAlso want.ContainsKey(cur) AndAlso Not want(cur) Then
                Dim other = View.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Visible AndAlso Not (want.ContainsKey(r) AndAlso Not want(r)))
                If other IsNot Nothing Then Activate(other) Else View.CurrentCell = Nothing
            End If
            Dim cm = Manager()
            Dim suspend = cm IsNot Nothing AndAlso View.CurrentCell Is Nothing AndAlso want.Any(Function(x) Not x.Value AndAlso x.Key.Visible)
            ' Mono refuses to hide the row at the binding position even while binding is suspended, so
            ' the position (CurrencyManager.listposition) is let go of meanwhile.
            Dim pos = If(suspend, GetType(CurrencyManager).GetField("listposition", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance), Nothing)
            Dim keep = If(pos Is Nothing, Nothing, pos.GetValue(cm))
            If suspend Then cm.SuspendBinding()
            If pos IsNot Nothing Then pos.SetValue(cm, -1)
            Try
                For Each kv In want.Where(Function(x) Not x.Value AndAlso x.Key.Visible)
                    kv.Key.Visible = False
                Next
            Finally
                If pos IsNot Nothing Then pos.SetValue(cm, keep)
                If suspend Then cm.ResumeBinding()
            End Try
        End Sub

        ''' <summary>Rows made by the DataGridView after a sort or rebind get their filtered and
        ''' hidden state again.</summary>
        Private Sub ReapplyVisibility()
            If m_quiet > 0 OrElse (m_hidden.Count = 0 AndAlso Band0.Filters.Count = 0 AndAlso m_collapsed.Count = 0) Then Return
            ShowRows(View.Rows.Cast(Of DataGridViewRow)())
        End Sub

        Private Function FilterAllowed() As Boolean
            Return Setting(Function(o) o.AllowRowFiltering, DefaultableBoolean.Default) = DefaultableBoolean.True
        End Function

        Private Const SpecialItems As Integer = 4

        ''' <summary>The filter drop-down of a column: (All), (Custom), (Blanks), (NonBlanks) and
        ''' the distinct values; AfterRowFilterDropDownPopulate may change the list.</summary>
        Private Sub ShowFilterMenu(col As UltraGridColumn, at As Point)
            Dim vl As New ValueList()
            For Each s In {"(All)", "(Custom)", "(Blanks)", "(NonBlanks)"}
                vl.ValueListItems.Add(New ValueListItem(s, s))
            Next
            Dim values = AllRows().Select(Function(r) GetValue(r.View, col)).Where(Function(v) v IsNot Nothing AndAlso TypeOf v IsNot DBNull).
                Distinct().OrderBy(Function(v) v, Comparer(Of Object).Create(AddressOf FilterCondition.CompareValues)).ToList()
            For Each v In values
                vl.ValueListItems.Add(New ValueListItem(v, FormatValue(col, v)))
            Next
            RaiseEvent AfterRowFilterDropDownPopulate(Me, New AfterRowFilterDropDownPopulateEventArgs(col, vl))
            Dim menu As New ContextMenuStrip()
            Dim items = vl.ValueListItems.All
            For i = 0 To items.Length - 1
                ' The (Custom) entry is offered to AfterRowFilterDropDownPopulate handlers but
                ' never put in the menu, so no custom filter dialog can be opened. The
                ' Infragistics drop-down shows (Custom) and opens a dialog for it.
                If i = 1 Then Continue For
                Dim item = DirectCast(items(i), ValueListItem)
                Dim special = i < SpecialItems
                menu.Items.Add(item.ToString(), Nothing, Sub() SetFilter(col, item, special))
            Next
            menu.Show(View, at)
        End Sub

        Private Sub SetFilter(col As UltraGridColumn, item As ValueListItem, special As Boolean)
            Dim f As New ColumnFilter(col)
            Dim text = If(special, CStr(item.DataValue), Nothing)
            If text = "(Blanks)" Then
                f.FilterConditions.Add(New FilterCondition(col, FilterComparisionOperator.Equals, DBNull.Value))
            ElseIf text = "(NonBlanks)" Then
                f.FilterConditions.Add(New FilterCondition(col, FilterComparisionOperator.NotEquals, DBNull.Value))
            ElseIf Not special Then
                f.FilterConditions.Add(New FilterCondition(col, FilterComparisionOperator.Equals, item.DataValue))
            End If
            Dim b As New BeforeRowFilterChangedEventArgs(f)
            RaiseEvent BeforeRowFilterChanged(Me, b)
            If b.Cancel Then Return
            If f.FilterConditions.Count = 0 Then Band0.Filters.Remove(col.Key) Else Band0.Filters(col.Key) = f
            ShowRows(View.Rows.Cast(Of DataGridViewRow)())
            View.Invalidate()
            RaiseEvent AfterRowFilterChanged(Me, New AfterRowFilterChangedEventArgs(col, f))
        End Sub
#End Region

#Region "Layout and look"
        ''' <summary>A band setting if set, else the layout's, else the fallback.</summary>
        Friend Function Setting(Of T)(pick As Func(Of UltraGridOverride, T), fallback As T) As T
            Dim eq = EqualityComparer(Of T).Default
            Dim def As T = Nothing
            Dim sources = {If(DisplayLayout.Bands.Count > 0, Band0.Override, Nothing), DisplayLayout.Override}
            For Each o In sources
                If o IsNot Nothing AndAlso Not eq.Equals(pick(o), def) Then Return pick(o)
            Next
            Return fallback
        End Function

        ''' <summary>Pushes layout, override and column settings onto the DataGridView.</summary>
        Friend Sub SyncLayout()
            If m_initializing OrElse m_syncing Then Return
            m_syncing = True
            Try
                Dim lay = DisplayLayout
                View.ReadOnly = Setting(Function(o) o.AllowUpdate, DefaultableBoolean.Default) = DefaultableBoolean.False
                View.AllowUserToDeleteRows = Setting(Function(o) o.AllowDelete, DefaultableBoolean.Default) = DefaultableBoolean.True
                View.RowHeadersVisible = Setting(Function(o) o.RowSelectors, DefaultableBoolean.Default) <> DefaultableBoolean.False
                View.MultiSelect = Setting(Function(o) o.SelectTypeRow, SelectType.Extended) <> SelectType.Single
                Dim click = Setting(Function(o) o.CellClickAction, CellClickAction.Default)
                View.SelectionMode = If(click = CellClickAction.RowSelect OrElse View.ReadOnly, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
                View.AllowUserToOrderColumns = Setting(Function(o) o.AllowColMoving, AllowColMoving.Default) <> AllowColMoving.NotAllowed
                View.AutoSizeRowsMode = If(Setting(Function(o) o.RowSizing, RowSizing.Default) = RowSizing.AutoFree, DataGridViewAutoSizeRowsMode.DisplayedCells, DataGridViewAutoSizeRowsMode.None)
                If lay.Appearance IsNot Nothing AndAlso Not lay.Appearance.BackColor.IsEmpty Then View.BackgroundColor = lay.Appearance.BackColor
                Dim sel = PickColor(Function(a) a.BackColor, lay.Override.SelectedRowAppearance, lay.Override.ActiveRowAppearance)
                If sel.IsEmpty Then sel = lay.DefaultSelectedBackColor
                If Not sel.IsEmpty Then View.DefaultCellStyle.SelectionBackColor = sel
                Dim selFore = PickColor(Function(a) a.ForeColor, lay.Override.SelectedRowAppearance, lay.Override.ActiveRowAppearance)
                If Not selFore.IsEmpty Then View.DefaultCellStyle.SelectionForeColor = selFore
                If DisplayLayout.Bands.Count = 0 Then Return
                Dim sortable = Setting(Function(o) o.HeaderClickAction, HeaderClickAction.Default) <> HeaderClickAction.Select
                Dim cols = Band0.Columns.List.Where(Function(c) c.View IsNot Nothing).ToList()
                For Each c In cols
                    c.Apply()
                    c.View.SortMode = If(sortable, DataGridViewColumnSortMode.Programmatic, DataGridViewColumnSortMode.NotSortable)
                    c.View.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                Next
                Select Case lay.AutoFitStyle
                    Case AutoFitStyle.ResizeAllColumns
                        View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                    Case AutoFitStyle.ExtendLastColumn
                        View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                        Dim last = cols.Where(Function(c) Not c.Hidden).OrderBy(Function(c) c.View.DisplayIndex).LastOrDefault()
                        If last IsNot Nothing Then last.View.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    Case Else
                        View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                End Select
                m_groupLevels = If(cols.Count = 0, 0, cols.Max(Function(c) GroupChain(c).Count))
                Dim line = Font.Height + 6
                View.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                Dim wrap = Setting(Function(o) o.WrapHeaderText, DefaultableBoolean.Default) = DefaultableBoolean.True
                View.ColumnHeadersHeight = line * (m_groupLevels + If(wrap, 2, 1))
                View.Invalidate()
            Finally
                m_syncing = False
            End Try
        End Sub

        Private Shared Function GroupChain(c As UltraGridColumn) As List(Of UltraGridGroup)
            Dim g = c.RowLayoutColumnInfo.ParentGroup
            Return If(g Is Nothing, New List(Of UltraGridGroup), g.Chain())
        End Function

        Private Function HeaderApps(col As UltraGridColumn) As Appearance()
            Return {col.Header.Appearance, Band0.Override.HeaderAppearance, DisplayLayout.Override.HeaderAppearance}
        End Function

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse DisplayLayout.Bands.Count = 0 Then Return
            Dim col = TryCast(View.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            Dim own = If(col Is Nothing OrElse m_looks.Count = 0, Nothing, CellLook(View.Rows(e.RowIndex), col.Key, False))
            Dim b = Band0.Override, l = DisplayLayout.Override
            Dim apps = {own, b.CellAppearance, l.CellAppearance, b.RowAppearance, l.RowAppearance}
            Dim back = PickColor(Function(a) a.BackColor, apps)
            Dim fore = PickColor(Function(a) a.ForeColor, apps)
            If Not back.IsEmpty Then e.CellStyle.BackColor = back
            If Not fore.IsEmpty Then e.CellStyle.ForeColor = fore
            Dim al = ToGridAlignment(PickH(apps), PickV(apps))
            If al <> DataGridViewContentAlignment.NotSet Then e.CellStyle.Alignment = al
            Dim fa = apps.FirstOrDefault(Function(a) a IsNot Nothing AndAlso a.HasFont)
            If fa IsNot Nothing Then e.CellStyle.Font = fa.FontData.Apply(View.Font)
        End Sub

        ''' <summary>Column headers: caption under any group header rows, header appearance, sort
        ''' arrow, and the filter button when row filtering is on.</summary>
        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex <> -1 OrElse e.ColumnIndex < 0 OrElse DisplayLayout.Bands.Count = 0 Then Return
            Dim col = TryCast(View.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            If col Is Nothing Then Return
            Dim apps = HeaderApps(col)
            Dim r = e.CellBounds
            Dim top = (Font.Height + 6) * m_groupLevels
            Dim capRect As New Rectangle(r.X, r.Y + top, r.Width, r.Height - top)
            Dim back = PickColor(Function(a) a.BackColor, apps)
            Using br As New SolidBrush(If(back.IsEmpty, SystemColors.Control, back))
                e.Graphics.FillRectangle(br, r)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, capRect.X - 1, capRect.Y - 1, capRect.Width, capRect.Height)
            Dim fore = PickColor(Function(a) a.ForeColor, apps)
            Dim fa = apps.FirstOrDefault(Function(a) a IsNot Nothing AndAlso a.HasFont)
            Dim f = If(fa Is Nothing, View.Font, fa.FontData.Apply(View.Font))
            Dim textRect = Rectangle.Inflate(capRect, -3, -1)
            textRect.Width -= If(FilterAllowed(), 14, 0) + If(View.SortedColumn Is View.Columns(e.ColumnIndex), 10, 0)
            Dim flags = TextFormatFlags.EndEllipsis Or If(Setting(Function(o) o.WrapHeaderText, DefaultableBoolean.Default) = DefaultableBoolean.True, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
            Select Case PickH(apps)
                Case HAlign.Center : flags = flags Or TextFormatFlags.HorizontalCenter
            End Select
            Select Case PickV(apps)
                Case VAlign.Top : flags = flags Or TextFormatFlags.Top
                Case Else : flags = flags Or TextFormatFlags.VerticalCenter
            End Select
            TextRenderer.DrawText(e.Graphics, col.Header.Caption, f, textRect, If(fore.IsEmpty, SystemColors.ControlText, fore), flags)
            Dim mid = capRect.Y + capRect.Height \ 2
            If View.SortedColumn Is View.Columns(e.ColumnIndex) Then
                Dim x = textRect.Right + 2
                Dim up = View.SortOrder = SortOrder.Ascending
                e.Graphics.FillPolygon(SystemBrushes.ControlDarkDark, If(up, {New Point(x, mid + 2), New Point(x + 8, mid + 2), New Point(x + 4, mid - 3)}, {New Point(x, mid - 2), New Point(x + 8, mid - 2), New Point(x + 4, mid + 3)}))
            End If
            If FilterAllowed() Then
                Dim x = capRect.Right - 13
                Dim active = Band0.Filters.ContainsKey(col.Key)
                e.Graphics.FillPolygon(If(active, Brushes.RoyalBlue, SystemBrushes.ControlDark), {New Point(x, mid - 3), New Point(x + 9, mid - 3), New Point(x + 4, mid + 3)})
            End If
            e.Handled = True
        End Sub

        ''' <summary>Group headers: one row per level over the columns of each group.</summary>
        Private Sub OnViewPaint(sender As Object, e As PaintEventArgs)
            If m_groupLevels = 0 OrElse Not View.ColumnHeadersVisible OrElse DisplayLayout.Bands.Count = 0 Then Return
            Dim line = Font.Height + 6
            Dim cols = View.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso TypeOf c.Tag Is UltraGridColumn).OrderBy(Function(c) c.DisplayIndex).ToList()
            For level = 0 To m_groupLevels - 1
                Dim i = 0
                While i < cols.Count
                    Dim g = GroupAt(cols(i), level)
                    Dim j = i
                    While j + 1 < cols.Count AndAlso g IsNot Nothing AndAlso GroupAt(cols(j + 1), level) Is g
                        j += 1
                    End While
                    If g IsNot Nothing Then DrawGroup(e.Graphics, g, cols, i, j, level * line, line)
                    i = j + 1
                End While
            Next
        End Sub

        Private Function GroupAt(c As DataGridViewColumn, level As Integer) As UltraGridGroup
            Dim chain = GroupChain(DirectCast(c.Tag, UltraGridColumn))
            Return If(level < chain.Count, chain(level), Nothing)
        End Function

        Private Sub DrawGroup(g As Graphics, grp As UltraGridGroup, cols As List(Of DataGridViewColumn), first As Integer, last As Integer, top As Integer, h As Integer)
            Dim left = Integer.MaxValue, right = Integer.MinValue
            For k = first To last
                Dim rc = View.GetCellDisplayRectangle(cols(k).Index, -1, False)
                If rc.Width = 0 Then Continue For
                left = Math.Min(left, rc.Left) : right = Math.Max(right, rc.Right)
            Next
            If left >= right Then Return
            Dim rect As New Rectangle(left, top, right - left, h)
            Dim apps = HeaderApps(DirectCast(cols(first).Tag, UltraGridColumn))
            Dim back = PickColor(Function(a) a.BackColor, apps)
            Using br As New SolidBrush(If(back.IsEmpty, SystemColors.Control, back))
                g.FillRectangle(br, rect)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, rect.X - 1, rect.Y - 1, rect.Width, rect.Height)
            TextRenderer.DrawText(g, grp.Caption, View.Font, rect, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Private Sub OnHeaderClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim col = TryCast(View.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            If col Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim rc = View.GetCellDisplayRectangle(e.ColumnIndex, -1, False)
            If FilterAllowed() AndAlso e.X >= rc.Width - 16 Then
                ShowFilterMenu(col, New Point(rc.Left, rc.Bottom))
            ElseIf View.Columns(e.ColumnIndex).SortMode = DataGridViewColumnSortMode.Programmatic Then
                SortBy(col, View.SortedColumn Is View.Columns(e.ColumnIndex) AndAlso View.SortOrder = SortOrder.Ascending)
            End If
        End Sub

        Friend Sub SortBy(col As UltraGridColumn, descending As Boolean)
            If col.View Is Nothing OrElse View.DataSource Is Nothing Then Return
            View.Sort(col.View, If(descending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
            ReapplyVisibility()
        End Sub
#End Region

#Region "Actions"
        ''' <summary>Cell navigation, edit mode, committing the row and copying.</summary>
        Public Function PerformAction(action As UltraGridAction, Optional shift As Boolean = False, Optional control As Boolean = False) As Boolean
            Try
                Select Case action
                    Case UltraGridAction.EnterEditMode
                        Return View.CurrentCell IsNot Nothing AndAlso View.BeginEdit(True)
                    Case UltraGridAction.ExitEditMode
                        Return View.EndEdit()
                    Case UltraGridAction.CommitRow
                        UpdateData()
                        Return True
                    Case UltraGridAction.Copy, UltraGridAction.CopySelectionToClipboard
                        Dim data = View.GetClipboardContent()
                        If data Is Nothing Then Return False
                        Clipboard.SetDataObject(data, True)
                        Return True
                    Case Else
                        ' MoveCell changes the position only for NextCell, PrevCell, AboveCell and
                        ' BelowCell. For any other action, such as deleting rows or jumping to the
                        ' first row, it sets the current cell to itself and returns True whenever
                        ' that cell's row and column are shown, so the action is reported as done
                        ' without effect. Infragistics carries these actions out.
                        Return MoveCell(action)
                End Select
            Catch ex As InvalidOperationException
                Return False
            End Try
        End Function

        Private Function MoveCell(action As UltraGridAction) As Boolean
            Dim cur = View.CurrentCell
            If cur Is Nothing Then Return False
            Dim cols = View.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim rows = View.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).ToList()
            Dim ci = cols.IndexOf(View.Columns(cur.ColumnIndex))
            Dim ri = rows.IndexOf(View.Rows(cur.RowIndex))
            Select Case action
                Case UltraGridAction.NextCell
                    ci += 1
                    If ci >= cols.Count Then ci = 0 : ri += 1
                Case UltraGridAction.PrevCell
                    ci -= 1
                    If ci < 0 Then ci = cols.Count - 1 : ri -= 1
                Case UltraGridAction.AboveCell
                    ri -= 1
                Case UltraGridAction.BelowCell
                    ri += 1
            End Select
            If ri < 0 OrElse ri >= rows.Count OrElse ci < 0 OrElse ci >= cols.Count Then Return False
            View.CurrentCell = rows(ri).Cells(cols(ci).Index)
            Return True
        End Function
#End Region

        Friend Sub OnInitializePrint(e As CancelablePrintEventArgs)
            RaiseEvent InitializePrint(Me, e)
        End Sub

    End Class

End Namespace
