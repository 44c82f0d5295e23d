''' <summary>
''' Shows the history of pile testing records for one testing type, filtered by pile area, diameter
''' and an optional date range, and lets the user soft-delete a record. The constructor fixes the
''' testing type and the title. The Load handler fills the two filter combos, each with a
''' "Select..." row at index 0. Search runs LoadData, which stores the adapter and table it gets
''' back in m_daAdapter and m_dtSource. The Remove action reuses both to write its change back, so
''' it relies on a search having been run first.
''' </summary>
Public Class frmTabletPileTestingHis
    Dim m_frm As System.Windows.Forms.Form
    Dim m_strTitle As String = ""
    Dim m_pileTestingType As frmTabletPileTesting.PileTestingType
#Region "Initiation"
    Public Sub New(ByVal pileTestingType As frmTabletPileTesting.PileTestingType)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_pileTestingType = pileTestingType
        ' Only the listed types set a title; any other value leaves m_strTitle empty, and the form
        ' heading ends with a bare dash.
        Select Case pileTestingType
            Case frmTabletPileTesting.PileTestingType.IndicatorPiles
                m_strTitle = "Indicator Piles"
            Case frmTabletPileTesting.PileTestingType.PDA
                m_strTitle = "PDA"
            Case frmTabletPileTesting.PileTestingType.PDAReStrike
                m_strTitle = "PDA Re-Strike"
            Case frmTabletPileTesting.PileTestingType.PDAEndOfDrive
                m_strTitle = "PDA End Of Drive"
            Case frmTabletPileTesting.PileTestingType.Compression
                m_strTitle = "Compression"
            Case frmTabletPileTesting.PileTestingType.Tensile
                m_strTitle = "Tensile"
            Case frmTabletPileTesting.PileTestingType.Lateral
                m_strTitle = "Lateral"
        End Select
    End Sub

#End Region

#Region "Control Event"
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Remove"
                    If Not dgPileRecord.ActiveRow Is Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' The command builder derives an UPDATE from the adapter's select
                            ' command, and GetUpdateCommand makes it generate that command now,
                            ' before Update needs it.
                            Dim cb As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(m_daAdapter)
                            cb.GetUpdateCommand()
                            dgPileRecord.ActiveRow.Cells("ModifiedDate").Value = DateTime.Now
                            ' The record is not deleted: IsActive is set to False and the row is
                            ' hidden, so the change goes to the database as an update, not a
                            ' delete.
                            dgPileRecord.ActiveRow.Cells("IsActive").Value = False
                            dgPileRecord.ActiveRow.Hidden = True
                            ' UpdateData pushes the grid's pending cell edits into the bound
                            ' DataTable so that the adapter's Update sees them.
                            dgPileRecord.UpdateData()
                            m_daAdapter.Update(m_dtSource)
                            ' The label is decremented instead of recounted, because the hidden
                            ' row still remains in m_dtSource.Rows.
                            lblTotalRecord.Text = (CInt(lblTotalRecord.Text) - 1).ToString
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()

            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try

    End Sub
#End Region

    Private Sub LoadData()

        Dim pileArea As String = ""
        Dim diameter As String = ""
        Dim dtFrom As DateTime
        Dim dtTo As DateTime = New DateTime
        dtTo = dtTo.AddHours(23)
        dtTo = dtTo.AddMinutes(59)
        dtTo = dtTo.AddSeconds(59)

        ' Index 0 is the "Select..." placeholder row added in the Load handler, so only a real
        ' choice is used as a filter.
        If cboPileArea.SelectedIndex > 0 Then
            pileArea = pileArea & cboPileArea.Text
        End If
        If chkDate.Checked Then
            ' Round-tripping through ToShortDateString drops the time part, and the end date is
            ' pushed to 23:59:59 so the whole last day is included; for example, a To date of the
            ' 5th becomes the 5th at 23:59:59.
            dtFrom = Date.Parse(dtpDateFrom.Value.ToShortDateString())
            dtTo = Date.Parse(dtpDateTo.Value.ToShortDateString())
            dtTo = dtTo.AddHours(23)
            dtTo = dtTo.AddMinutes(59)
            dtTo = dtTo.AddSeconds(59)
        Else
            ' With the date filter off, both bounds are passed as the default DateTime value.
            dtFrom = New DateTime
            dtTo = New DateTime
        End If
        If cboPileDiameter.SelectedIndex > 0 Then
            diameter = cboPileDiameter.Text
        End If

        ' A "%" is always appended, so with no area chosen the value passed on is just "%".
        pileArea = pileArea & "%"
        m_dtSource = clsDBPileTesting.GetPileTesting(m_daAdapter, pileArea, diameter, dtFrom, dtTo, m_pileTestingType)
        dgPileRecord.DataSource = m_dtSource
        ' The first column, ModifiedDate and IsActive are hidden from view, but Remove still
        ' writes to the ModifiedDate and IsActive cells.
        dgPileRecord.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("ModifiedDate").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("IsActive").Hidden = True
        lblTotalRecord.Text = m_dtSource.Rows.Count.ToString
    End Sub


    Private Sub frmTabletPileTestingHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDiameterTitle.Text = g_strLabelDiameter
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = g_strLogonShortName
        lblFormTitle.Text = "Pile Testing History - " & m_strTitle
        Try
            Dim dtPileArea As DataTable = clsDBPileSchedule.GetPileAreaList
            ' The placeholder row is inserted at position 0, which is why LoadData treats
            ' SelectedIndex 0 as "no filter".
            Dim drAll As DataRow = dtPileArea.NewRow
            drAll.Item(0) = "Select..."
            dtPileArea.Rows.InsertAt(drAll, 0)
            cboPileArea.DataSource = dtPileArea
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"
            If dtPileArea.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0
                Dim dtPileDiameter As DataTable = clsDBPileSchedule.GetPileDiameterList
                Dim drDiameter As DataRow = dtPileDiameter.NewRow
                drDiameter.Item(0) = "Select..."
                dtPileDiameter.Rows.InsertAt(drDiameter, 0)
                cboPileDiameter.DataSource = dtPileDiameter
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadData()
    End Sub

    Private Sub chkDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        ' The date pickers are enabled only while the checkbox is ticked, matching LoadData, which
        ' reads them only in that case.
        dtpDateFrom.Enabled = chkDate.Checked
        dtpDateTo.Enabled = chkDate.Checked
    End Sub

    ''' <summary>
    ''' The adapter and table are set only by LoadData. Before the first search the grid has no
    ''' rows, so Remove falls through to the "Please choose a record!" message.
    ''' </summary>
    Private m_daAdapter As SqlClient.SqlDataAdapter
    Private m_dtSource As DataTable

End Class
