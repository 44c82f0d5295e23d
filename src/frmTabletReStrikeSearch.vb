' Hosts a pile list and an explorer bar of actions for pile restrikes. Load creates the list
' control, so item clicks only work after Load has run. Each click reads the selected pile from
' the list and opens either a restrike entry dialog or a history dialog modally, disposing it once
' it closes.
Imports Infragistics.Win.UltraWinGrid
Imports DigitalPilingSystem.clsGeneralMethods
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmTabletReStrikeSearch

#Region "Declare Variable"
    Private m_formParent As Form = Nothing
    Private m_frm As Form
    Private m_frmPileDrivenList As ucTabletDrivenList
#End Region
#Region "Form Constructor"
    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_formParent = frm
    End Sub
#End Region
#Region "Form Functions"
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strArea As String
        Dim strPile As String
        Dim strPileRestrikeGUID As Guid
        Dim strCaption As String
        Try
            strCaption = e.Item.Key
            ' Matches on the item's Key string, so keys must equal these literals exactly; any
            ' other key does nothing.
            Select Case strCaption
                Case "New Record"
                    strPile = m_frmPileDrivenList.PileNumber
                    strArea = m_frmPileDrivenList.PileArea
                    ' An empty pile number means no row is selected, so no dialog opens.
                    If strPile.Length = 0 Then
                        ShowMsg("Please select a Pile record:")
                        Return
                    End If
                    m_frm = New frmTabletReStrike(strPileRestrikeGUID, strArea, strPile)
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                Case "View History"
                    strPile = m_frmPileDrivenList.PileNumber
                    If strPile.Length = 0 Then
                        ShowMsg("Please select a Pile record:")
                        Return
                    End If
                    m_frm = New frmTabletReStrikeHis(strPile)
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            ' Errors from reading the selection or from a dialog are shown as a message rather
            ' than thrown.
            ShowMsg(ex.Message())
        End Try
    End Sub
    Private Sub frmTabletReStrikeSearch_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = g_strLogonShortName

        'load list control
        m_frmPileDrivenList = New ucTabletDrivenList
        ' Fill docking makes the list take up the whole body panel.
        m_frmPileDrivenList.Dock = DockStyle.Fill
        pBody.Controls.Add(m_frmPileDrivenList)
    End Sub
#End Region

End Class
