''' <summary>
''' Windows form for choosing up to five piles, with the first pile fixed by the caller. The
''' constructor stores the pile number and Load writes it onto the first pile button. Clicking any
''' other empty pile button opens a pile-list dialog; a confirmed choice becomes that button's text
''' and recolours the group so the chosen button stands out. Closing from the explorer bar asks for
''' confirmation first.
''' </summary>
Public Class frmTabletCoating_bkp
    Dim m_form As Form = Nothing
    Dim m_guidID As Guid = Nothing
    Dim m_strPileNo As String = ""

#Region "Form Method(s)/Function(s)"
    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
    End Sub
#End Region

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Next Page"
                Try
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            Case "Close"
                ' The form closes only when the user answers Yes; any other answer leaves it open.
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub txtPileNo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtEquipment_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtPaintSysNo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cbo_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cbo_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmTabletCoating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the pile number from the constructor on the first button, so that button already
        ' counts as filled.
        btnPileNo1.Text = m_strPileNo
    End Sub

    Private Function CheckBtnSelectPileHasValue(ByVal btnSelectPile As Button) As Boolean
        ' A button counts as empty while it shows the "Select Pile..." placeholder or no text.
        If btnSelectPile.Text = "Select Pile..." Or btnSelectPile.Text = "" Then
            Return False
        End If
        Return True
    End Function

    Private Sub SetActiveBtnSelectPile(ByVal btnSelectPile As Button)
        ' Scans only the direct children of gbSelectPile, and the exact-type check skips any class
        ' derived from Button.
        For Each ctrl As Windows.Forms.Control In gbSelectPile.Controls
            If ctrl.GetType Is GetType(Windows.Forms.Button) Then
                Dim btnTemp As Windows.Forms.Button = DirectCast(ctrl, Windows.Forms.Button)
                If btnSelectPile Is btnTemp Then
                    ' The clicked button turns green, other filled buttons take the highlight
                    ' colour and empty ones the default control colour.
                    btnTemp.BackColor = Color.Green
                Else
                    If CheckBtnSelectPileHasValue(btnTemp) = True Then
                        btnTemp.BackColor = SystemColors.Highlight
                    Else
                        btnTemp.BackColor = SystemColors.Control
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub btnSelectPile_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnPileNo1.Click, btnPileNo2.Click, btnPileNo3.Click, btnPileNo4.Click, btnPileNo5.Click

        Dim btnPileNo As Button = DirectCast(sender, Button)
        ' The first button is bound to the caller's pile, so clicks on it are ignored.
        If btnPileNo.Name = "btnPileNo1" Then
            Exit Sub
        End If

        ' Only an empty button opens the picker; clicking a filled button changes neither its text
        ' nor its colour.
        If CheckBtnSelectPileHasValue(btnPileNo) = False Then
            Using objTabletPileList As New frmTabletPileList
                ' Cancelling the dialog leaves the button text and all colours unchanged.
                If objTabletPileList.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    btnPileNo.Text = objTabletPileList.PileNumber
                    SetActiveBtnSelectPile(btnPileNo)
                End If
            End Using
        End If

    End Sub

End Class
