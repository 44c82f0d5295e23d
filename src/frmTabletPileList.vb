''' <summary>
''' Shows a pile list control as a dialog and returns the chosen pile through PileNumber and
''' PileArea. Load builds the list control, and Select copies its values into these properties
''' before closing with OK.
''' </summary>
Public Class frmTabletPileList
    Private m_strPileNo As String
    Private m_strPileArea As String
    Private m_ucPileList As ucTabletPileList

    Public Property PileArea() As String
        Get
            Return m_strPileArea
        End Get
        Set(ByVal value As String)
            m_strPileArea = value
        End Set
    End Property

    Public Property PileNumber() As String
        Get
            Return m_strPileNo
        End Get
        Set(ByVal value As String)
            m_strPileNo = value
        End Set
    End Property

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Select"
                    ' Both values are copied on every Select click, so the properties hold the
                    ' last click's values even if no pile was chosen.
                    m_strPileNo = m_ucPileList.PileNumber
                    m_strPileArea = m_ucPileList.PileArea
                    ' Only the pile number decides acceptance, so an empty area still returns OK.
                    If m_strPileNo.Length > 0 Then
                        ' Setting DialogResult closes a modal dialog and returns OK to the
                        ' ShowDialog caller.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a Pile record!")
                    End If

                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletPileList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = g_strLogonShortName
        ' The list control is created here, so Select depends on Load having run first.
        m_ucPileList = New ucTabletPileList
        m_ucPileList.Dock = DockStyle.Fill
        SplitContainer1.Panel1.Controls.Add(m_ucPileList)
    End Sub

End Class
