' Lets the user search pile testing records by area, diameter, date range and testing type, then
' edit or soft-delete them in a grid. btnSearch_Click fills m_dtSource and m_daAdapter through
' clsDBPileTesting.GetPileTesting and binds the table to the grid. The Remove item and cell edits
' then write changes back through that same adapter with a SqlCommandBuilder, so a search must run
' before either can save. Form load fills the filter combos, each with a "Select..." placeholder
' at index 0 meaning no filter.
Imports System.Windows.Forms
Imports System.Data.SqlClient


Public Class frmPileTestingSearch
    Dim formParent As Form = Nothing

    Dim frm As Form
    Dim m_strPileNumber As String = ""
    ''' <summary>
    ''' Adapter and table from the latest search, shared by the Remove handler and cell-edit saving.
    ''' </summary>
    Private m_daAdapter As SqlDataAdapter
    Private m_dtSource As DataTable

    ''' <summary>
    ''' Keeps the passed form in formParent.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, _
                                                ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) _
                                                Handles UltraExplorerBar1.ItemClick
        Try
            Dim tag As String
            tag = e.Item.Key
            Select Case tag
                Case "Remove"

                    ' Acts only with an active row and at most one selected row; anything else
                    ' shows the prompt below.
                    If Not gridView.ActiveRow Is Nothing AndAlso gridView.Selected.Rows.Count <= 1 Then
                        If MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' Builds the UPDATE command from the adapter's select query so Update
                            ' can write the edited row.
                            Dim cmdBuilder = New SqlCommandBuilder(m_daAdapter)
                            cmdBuilder.GetUpdateCommand()
                            ' Soft delete: the row is stamped and flagged inactive rather than
                            ' removed, then hidden from view.
                            gridView.ActiveRow.Cells("ModifiedDate").Value = Date.Now
                            gridView.ActiveRow.Cells("IsActive").Value = False
                            gridView.ActiveRow.Hidden = True
                            ' Pushes pending grid edits into m_dtSource before the adapter writes
                            ' it.
                            gridView.UpdateData()
                            m_daAdapter.Update(m_dtSource)
                            ' Keeps the count label in step without re-querying, e.g. 12 becomes
                            ' 11.
                            lblTotalRecord.Text = (CInt(lblTotalRecord.Text) - 1).ToString
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        m_strPileNumber = ""
        Dim endDate As Date
        Dim startDate As Date
        Dim searchStr As String = ""
        Dim sDiameter As String = ""
        Dim testingType As frmTabletPileTesting.PileTestingType = frmTabletPileTesting.PileTestingType.All
        endDate = endDate.AddHours(23)
        endDate = endDate.AddMinutes(59)
        endDate = endDate.AddSeconds(59)

        ' Index 0 is the "Select..." placeholder, so only a real area adds to the search string.
        If cboPileArea.SelectedIndex > 0 Then
            searchStr = searchStr + cboPileArea.Text
        End If

        If chkDate.Checked = True Then
            ' Round-tripping through ToShortDateString drops the time, giving midnight on the
            ' chosen day.
            startDate = Date.Parse(Me.dtpStartDate.Value.ToShortDateString)
            endDate = Date.Parse(Me.dtpEndDate.Value.ToShortDateString)
            ' Moves the end to the last second of its day so the whole end date is included, e.g.
            ' 14:20 on a day becomes 23:59:59 that day.
            endDate = endDate.AddHours(23)
            endDate = endDate.AddMinutes(59)
            endDate = endDate.AddSeconds(59)
        Else
            ' Nothing on a Date gives its default value, which is what GetPileTesting receives
            ' when the date filter is off.
            startDate = Nothing
            endDate = Nothing
        End If

        If cboPileDiameter.SelectedIndex > 0 Then
            sDiameter = cboPileDiameter.Text
        End If


        ' Indexes follow the combo's item order; any index not listed leaves testingType as All.
        Select Case cboTestingType.SelectedIndex
            Case 0
                testingType = frmTabletPileTesting.PileTestingType.All
            Case 1
                testingType = frmTabletPileTesting.PileTestingType.IndicatorPiles
            Case 2
                testingType = frmTabletPileTesting.PileTestingType.PDA
            Case 3
                testingType = frmTabletPileTesting.PileTestingType.PDAReStrike
            Case 4
                testingType = frmTabletPileTesting.PileTestingType.PDAEndOfDrive
            Case 5
                testingType = frmTabletPileTesting.PileTestingType.Compression
            Case 6
                testingType = frmTabletPileTesting.PileTestingType.Tensile
            Case 7
                testingType = frmTabletPileTesting.PileTestingType.Lateral
        End Select

        ' Adds a trailing %, so with no area chosen the search string is just "%".
        searchStr += "%"

        m_dtSource = clsDBPileTesting.GetPileTesting(m_daAdapter, searchStr, sDiameter, startDate, endDate, testingType)


        gridView.DataSource = m_dtSource
        ' Hides the first column and the bookkeeping columns used by the soft delete.
        gridView.DisplayLayout.Bands(0).Columns(0).Hidden = True
        gridView.DisplayLayout.Bands(0).Columns("ModifiedDate").Hidden = True
        gridView.DisplayLayout.Bands(0).Columns("IsActive").Hidden = True
        lblTotalRecord.Text = m_dtSource.Rows.Count.ToString()
    End Sub

    Private Sub frmPileTestingSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            lblPileDiameterTitle.Text = g_strLabelDiameter

            Dim dataTable As DataTable

            dataTable = clsDBPileSchedule.GetPileAreaList()
            Dim row1 As DataRow
            ' Placeholder row at index 0, matching the SelectedIndex > 0 checks in the search.
            row1 = dataTable.NewRow
            row1(0) = "Select..."
            dataTable.Rows.InsertAt(row1, 0)

            cboPileArea.DataSource = dataTable
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            If dataTable.Rows.Count > 0 Then

                cboPileArea.SelectedIndex = 0

                Dim dt As DataTable
                dt = clsDBPileSchedule.GetPileDiameterList()
                Dim dr As DataRow
                dr = dt.NewRow
                dr(0) = "Select..."
                dt.Rows.InsertAt(dr, 0)
                cboPileDiameter.DataSource = dt

                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"

                cboPileDiameter.SelectedIndex = 0

            End If

            cboTestingType.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        ' Date pickers are usable only while the date filter is checked.
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        ' Saves each cell edit at once: commits the grid edit to the table, then writes it through
        ' the adapter.
        gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode)
        gridView.UpdateData()
        Dim cmdBuilder = New SqlCommandBuilder(m_daAdapter)
        cmdBuilder.GetUpdateCommand()
        m_daAdapter.AcceptChangesDuringFill = True
        ' Marks written rows unchanged so later updates don't send them again.
        m_daAdapter.AcceptChangesDuringUpdate = True
        m_daAdapter.Update(gridView.DataSource)
    End Sub


End Class
