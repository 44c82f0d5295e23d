''' <summary>
''' Lets the user pick a pile from a list control placed in the body panel and open a pre-drilling
''' entry or history dialog for it. Load builds the list and adds it to pBody, and the explorer bar
''' click handler then reads PileNumber and PileArea from that list, so it relies on Load having run
''' first. Each dialog is shown modally and disposed after it closes.
''' </summary>
Public Class frmTabletPreDrillingSearch

#Region "Member"
    Dim m_formParent As Form = Nothing
    Dim m_frm As Form
    Dim m_frmPileScheduleList As ucTabletPileList
#End Region

#Region "Constructor & destructor"
    Sub New(ByVal frm As Form)
        InitializeComponent()
        m_formParent = frm
    End Sub
#End Region

#Region "User Interface Events"
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strKey As String = e.Item.Key

            Select Case strKey
                Case "New Record"
                    ' The Guid constructor throws if g_strCurrentLocationID is not in GUID format;
                    ' the Catch below then shows that message and no dialog opens.
                    Dim guiLocationID As Guid = New Guid(g_strCurrentLocationID)
                    Dim strPileNumber As String = ""
                    Dim strPileArea As String = ""

                    strPileNumber = m_frmPileScheduleList.PileNumber
                    strPileArea = m_frmPileScheduleList.PileArea

                    If strPileNumber.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please choose a Pile record.")

                        Return
                    End If

                    m_frm = New frmTabletPreDrilling(Nothing, strPileArea, strPileNumber)
                    ' ShowDialog blocks until the dialog closes, and a modal form is not disposed
                    ' on close, so the explicit Dispose releases it.
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                    Exit Select
                Case "View History"
                    Dim strPileNumber As String = ""
                    strPileNumber = m_frmPileScheduleList.PileNumber

                    If strPileNumber.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please select a Pile record:")
                        Return
                    End If

                    m_frm = New frmTabletPreDrillingHis(strPileNumber)
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                    Exit Select
                Case "Close"
                    Me.Close()
                    Exit Select
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletPreDrillingSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblUserName.Text = g_strLogonShortName

            m_frmPileScheduleList = New ucTabletPileList
            ' Fill docking makes the list take up the whole body panel.
            m_frmPileScheduleList.Dock = DockStyle.Fill
            pbLogo.ImageLocation = g_DPSConfiguration.LogoPath

            pBody.Controls.Add(m_frmPileScheduleList)

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub
#End Region
End Class
