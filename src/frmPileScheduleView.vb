Imports System.Data.SqlClient

''' <summary>
''' Lists active piles filtered by area and diameter and runs the add, edit, remove and import
''' actions; after each action that may change data it repeats the current search so the grid shows
''' the change.
''' </summary>
Public Class frmPileScheduleView
    Private formParent As Form = Nothing
    ''' <summary>
    ''' Holds whichever dialog was opened last; each action replaces it with a new form and shows it
    ''' modally.
    ''' </summary>
    Private frm As Form

    Public Sub New(ByVal frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    ''' <summary>
    ''' Picks the action from the clicked item's Key; an exception from any branch, including a
    ''' failed PileID cast or a database error, ends up in one message box.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    ' Passes Guid.Empty where Edit passes the selected row's PileID.
                    frm = New frmPileAddEdit(Guid.Empty)
                    frm.ShowDialog()
                    btnSearch_Click(Nothing, Nothing)
                Case "Edit"
                    If Not gridView.ActiveRow Is Nothing Then
                        ' PileID is hidden in the grid but still bound, so it can be read from the
                        ' active row.
                        Dim ID As Guid = CType(gridView.ActiveRow.Cells("PileID").Value, Guid)
                        frm = New frmPileAddEdit(ID)
                        frm.ShowDialog()
                        btnSearch_Click(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please choose a Pile!")
                    End If
                Case "Remove"
                    If Not gridView.ActiveRow Is Nothing Then
                        If MessageBox.Show("Are you sure you want to delete this Pile?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' A pile is taken off the schedule by marking it inactive, as every
                            ' schedule look-up reads active piles only.
                            Dim ID As Guid = CType(gridView.ActiveRow.Cells("PileID").Value, Guid)
                            clsDBPileSchedule.Update(ID, New SqlParameter("@IsActive", False), New SqlParameter("@ModifiedDate", Date.Now))
                            btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        MessageBox.Show("Please choose a Pile!")
                    End If
                Case "Import From Excel"
                    ' The import form receives the logged-on user's ID from g_guidUserLogonID.
                    frm = New frmPileScheduleImport(g_guidUserLogonID)
                    frm.ShowDialog()
                    btnSearch_Click(Nothing, Nothing)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The refresh paths call this with Nothing arguments, so it must not use sender or e.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        ' Index 0 is the "All" row inserted on load; an area matches the start of the pile number.
        Dim strPileArea As String = "%"
        ' SelectedIndex -1 (nothing chosen) also falls through to "%". Example: area "A" becomes
        ' "A%".
        If cboPileArea.SelectedIndex > 0 Then
            strPileArea = cboPileArea.Text & "%"
        End If

        Dim lstParams As New List(Of SqlParameter)
        lstParams.Add(New SqlParameter("@PileNumber", strPileArea))
        ' Only active rows are asked for, which is why Remove only needs to clear IsActive.
        lstParams.Add(New SqlParameter("@IsActive", True))
        ' With "All" chosen no diameter parameter is added, so the search is not narrowed by
        ' diameter.
        If cboPileDiameter.SelectedIndex > 0 Then
            lstParams.Add(New SqlParameter("@PileDiameter", cboPileDiameter.Text))
        End If

        Dim dt As DataTable = clsDBPileSchedule.GetDataTableLikeSort("PileNumber", lstParams.ToArray)
        gridView.DataSource = dt
        ' Each search binds a new table, so PileID has to be hidden again every time.
        gridView.DisplayLayout.Bands(0).Columns("PileID").Hidden = True
        lblTotalRecord.Text = dt.Rows.Count.ToString
    End Sub

    Private Sub frmPileScheduleView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The "All" row only fills column 0; any other columns stay null. Load runs no search,
            ' so the grid stays empty until Search is clicked or an action runs one.
            Dim dtArea As DataTable = clsDBPileSchedule.GetPileAreaList()
            Dim drArea As DataRow = dtArea.NewRow()
            drArea(0) = "All"
            dtArea.Rows.InsertAt(drArea, 0)
            cboPileArea.DataSource = dtArea
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"
            cboPileArea.SelectedIndex = 0

            Dim dtDiameter As DataTable = clsDBPileSchedule.GetPileDiameterList()
            Dim drDiameter As DataRow = dtDiameter.NewRow()
            drDiameter(0) = "All"
            dtDiameter.Rows.InsertAt(drDiameter, 0)
            cboPileDiameter.DataSource = dtDiameter
            cboPileDiameter.DisplayMember = "PileDiameter"
            cboPileDiameter.ValueMember = "PileDiameter"
            cboPileDiameter.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
