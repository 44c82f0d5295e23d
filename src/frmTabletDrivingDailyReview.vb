''' <summary>
''' The piles driven on one day, with their driven length and rig.
''' </summary>
Public Class frmTabletDrivingDailyReview

    ''' <summary>
    ''' strReviewDate is the day to show; an empty string shows today.
    ''' </summary>
    Public Sub New(ByVal strReviewDate As String)
        InitializeComponent()
        If strReviewDate.Length > 0 Then Me.dtpDate.Value = Date.Parse(strReviewDate)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Close"
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Everything created from 00:00:00 to 23:59:59 of the chosen day.
    ''' </summary>
    Private Sub LoadData()
        Dim dtFrom As Date = Me.dtpDate.Value.Date
        Dim dt As DataTable = clsDBPileInstallationRecord.GetPileInsalledDailyReport(dtFrom, dtFrom.AddDays(1).AddSeconds(-1))
        Me.dgPileRecord.DataSource = dt
        Me.lblTotalRecord.Text = dt.Rows.Count.ToString
    End Sub

    Private Sub frmTabletDrivingDailyReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            LoadData()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            LoadData()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub
End Class
