' Shows the re-strike records for one pile number, which is given to the constructor. On load,
' header labels are filled from global settings and LoadData binds the grid. The explorer bar's
' Edit item opens the active row in a modal frmTabletReStrike and then reloads the grid. Remove
' marks the row inactive in the database and hides it, and Close shuts the form.
Imports System.Data.SqlClient

Public Class frmTabletReStrikeHis
    Private m_frm As Form
    Private m_strPileNo As String = ""

    Public Sub New(ByVal strPileNo As String)
        InitializeComponent()
        m_strPileNo = strPileNo
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Edit"
                    ' Edit runs only with an active row and at most one selected row; otherwise
                    ' the user is asked to pick a record.
                    If dgPileRecord.ActiveRow IsNot Nothing AndAlso dgPileRecord.Selected.Rows.Count <= 1 Then
                        Dim guidReStrike As Guid = dgPileRecord.ActiveRow.Cells("PileReStrikeID").Value
                        Dim strPileNo As String = dgPileRecord.ActiveRow.Cells("PileNumber").Value

                        m_frm = New frmTabletReStrike(guidReStrike, String.Empty, strPileNo)
                        m_frm.ShowDialog()
                        m_frm.Dispose()
                        ' Reloading picks up any changes saved in the dialog.
                        Me.LoadData()

                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Remove"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        ' With several rows selected, Remove does nothing and shows no message.
                        If dgPileRecord.Selected.Rows.Count <= 1 Then
                            Dim guidReStrike As Guid = dgPileRecord.ActiveRow.Cells("PileReStrikeID").Value

                            ' The record is soft-removed: it gets IsActive False and a new
                            ' ModifiedDate instead of being deleted.
                            clsDBPileReStrike.Update(guidReStrike, New SqlParameter() {New SqlParameter("@ModifiedDate", DateTime.Now), _
                                                                        New SqlParameter("@IsActive", False)})

                            ' The row is hidden locally rather than reloaded, so the grid matches
                            ' without a database round trip.
                            dgPileRecord.ActiveRow.Hidden = True
                            dgPileRecord.ActiveRow.Selected = False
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

    Private Sub LoadData()
        Dim dt As DataTable = clsDBPileReStrike.GetReStrikeRecord(m_strPileNo)
        ' With zero rows the grid is left as it was.
        If dt.Rows.Count > 0 Then
            dgPileRecord.DataSource = dt
            ' The ID stays in the bound table for Edit and Remove but is not shown.
            dgPileRecord.DisplayLayout.Bands(0).Columns("PileReStrikeID").Hidden = True
        End If
    End Sub

    Private Sub frmTabletReStrikeHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load configuration
        'Load the information with the data from configuration file.
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblLocation.Text = g_strCurrentLocationName & " Site"

        lblPileNo.Text = m_strPileNo
        lblUserName.Text = g_strLogonShortName

        LoadData()
    End Sub
End Class
