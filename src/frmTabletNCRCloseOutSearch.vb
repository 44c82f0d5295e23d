Imports System.Data.SqlClient
''' <summary>
''' Lists the non-conformance reports of a pile; Close Out opens the chosen report in review mode,
''' which ends with the close-out signature.
''' </summary>
Public Class frmTabletNCRCloseOutSearch

    Private m_formParent As Form = Nothing
    Private m_form As Form

    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        m_formParent = frm
    End Sub

    ''' <summary>
    ''' Each item key is matched exactly, and any exception from the lookup or the report form is
    ''' shown as a message rather than leaving the handler.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Close Out"
                    ' A record is accepted only when a row is active and at most one row is
                    ' selected, so with two rows selected the message is shown even though one of
                    ' them is active.
                    If Not dgPileRecord.ActiveRow Is Nothing AndAlso dgPileRecord.Selected.Rows.Count <= 1 Then
                        ' NCRID is hidden by LoadData but still readable from the cell, and
                        ' appending "" turns a DBNull pile number into an empty string.
                        Dim guidNCRID As Guid = dgPileRecord.ActiveRow.Cells("NCRID").Value
                        Dim strPileNumber As String = dgPileRecord.ActiveRow.Cells("PileNumber").Value & ""
                        m_form = New frmTabletNCR(guidNCRID, strPileNumber, True)
                        m_form.ShowDialog()
                        ' After the report dialog closes, the list is reloaded with the same pile
                        ' number so changes made in the report show at once.
                        LoadData()
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    ' Setting DialogResult closes the modal form and hands Cancel back to the
                    ' caller.
                    DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reports are filtered by the trimmed pile number, and Columns.Item throws if the returned
    ''' table lacks either ID column; both callers catch that and show it.
    ''' </summary>
    Private Sub LoadData()
        Dim dtLocal As DataTable = clsDBNonConformance.GetDataTable(New SqlParameter("@PileNumber", txtPileNumber.Text.Trim))
        dgPileRecord.DataSource = dtLocal
        dgPileRecord.DisplayLayout.Bands(0).Columns.Item("NCRID").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns.Item("LocationID").Hidden = True
    End Sub

    Private Sub frmTabletNCRCloseOutSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        Me.lblUserName.Text = g_strLogonShortName
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            LoadData()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The pile number is picked from a list rather than typed, and on cancel the box keeps its
    ''' earlier text.
    ''' </summary>
    Private Sub txtPileNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPileNumber.Click
        Using frm As New frmTabletPileList()
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then txtPileNumber.Text = frm.PileNumber
        End Using
    End Sub
End Class
