' Hosts a ucTabletDrivenList, created on Load to fill the left split panel, and handles explorer
' bar clicks: "Select" opens frmTabletReOpenPileHis modally for the list's PileNumber, and "Close"
' cancels the dialog.
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmTabletReOpenPileSearch

    Private m_formParent As Form = Nothing
    Private m_frm As Form
    Private m_strPileNo As String
    Private m_frmPileDrivenList As ucTabletDrivenList

    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        m_formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Select"
                    ' The list control exists only after Load has run; exceptions are caught below
                    ' and their message shown.
                    m_strPileNo = m_frmPileDrivenList.PileNumber
                    m_frm = New frmTabletReOpenPileHis(m_strPileNo)
                    m_frm.ShowDialog()
                    ' A form shown with ShowDialog is not disposed on close, so it is released
                    ' here.
                    m_frm.Dispose()
                Case "Close"
                    ' This closes the form when it was shown with ShowDialog.
                    Me.DialogResult = DialogResult.Cancel
            End Select
        Catch ex As Exception
            Call clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletReOpenPileSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath

        Me.m_frmPileDrivenList = New ucTabletDrivenList()
        Me.m_frmPileDrivenList.Dock = DockStyle.Fill
        Me.SplitContainer1.Panel1.Controls.Add(m_frmPileDrivenList)
    End Sub

End Class
