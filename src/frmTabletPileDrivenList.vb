''' <summary>
''' A modal pick-list dialog for choosing a driven pile. On load it fills the pile-area combo. A
''' search wraps the combo text in % wildcards, fetches matching piles and binds them to the grid.
''' Select copies the active row's "Pile Number" into Value and returns OK, so callers should read
''' Value only after an OK result.
''' </summary>
Public Class frmTabletPileDrivenList

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Select"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        ' Value is set only when a row is active. Otherwise the form stays open
                        ' and no result is returned.
                        Me.m_strValue = dgPileRecord.ActiveRow.Cells("Pile Number").Value
                        ' Setting DialogResult closes a form shown with ShowDialog.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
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

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim strPileArea As String
        ' For example, "B2" becomes "%B2%", and empty text becomes "%%".
        strPileArea = "%" & cboPileArea.Text & "%"
        Dim dt As DataTable = clsDBPileInstallationRecord.GetPileDrivenList(strPileArea)
        dgPileRecord.DataSource = dt
    End Sub

    Private m_strValue As String
    Public Property Value() As String
        Get
            Return m_strValue
        End Get
        Set(ByVal Value As String)
            m_strValue = Value
        End Set
    End Property

    Private Sub frmTabletPileDrivenList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = g_strLogonShortName
        Dim dtPileArea As DataTable = clsDBPileInstallationRecord.GetPileDrivenArea
        cboPileArea.DataSource = dtPileArea
        cboPileArea.DisplayMember = "PileArea"
        cboPileArea.ValueMember = "PileArea"
        ' Skipping this on an empty table avoids setting an index that is out of range.
        If dtPileArea.Rows.Count > 0 Then cboPileArea.SelectedIndex = 0
    End Sub

    Private Sub cboPileType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPileArea.DropDown
        ' The font is Static, so it is created once and reused. The list is enlarged while open
        ' and restored to the normal size when it closes.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cboPileArea.Font = fntLarge
    End Sub

    Private Sub cboPileType_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPileArea.DropDownClosed
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        cboPileArea.Font = fntNormal
    End Sub
End Class
