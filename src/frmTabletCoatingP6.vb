''' <summary>
''' Keeps one ucTabletCoatingBodyP6 per pile in pBody and shows only the current pile's body. The
''' hashtable passed in maps pile numbers to coating GUIDs. Load builds a body for each entry, and
''' the shared menu bar's select and remove events add, reveal or drop bodies. Both explorer items
''' save every body before the form is left.
''' </summary>
Public Class frmTabletCoatingP6
    Private m_form As Form
    Private m_guidID As Guid = Nothing
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' New assigns the caller's own Hashtable here, so piles added on selection are seen by the
    ''' caller too.
    ''' </summary>
    Private m_hashtbPileList As Hashtable = New Hashtable
    Private WithEvents m_formMenuBar As ucTabletCoatingMenuBar
    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String, ByVal formMenuBar As ucTabletCoatingMenuBar, ByVal hashtbPileList As Hashtable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_formMenuBar = formMenuBar
        ' Add any initialization after the InitializeComponent() call.
        Me.m_hashtbPileList = hashtbPileList
        ' A control has one parent, so adding the menu bar here moves it into pMenu.
        pMenu.Controls.Add(m_formMenuBar)
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Select Case e.Item.Key
            Case "Finish & Close"
                Try
                    ' Every control in pBody is cast to ucTabletCoatingBodyP6. If a save throws,
                    ' the loop stops, the message is shown and DialogResult stays unset.
                    For Each ctl As ucTabletCoatingBodyP6 In Me.pBody.Controls
                        ctl.SaveData()
                    Next
                    ShowMsg("Saved sucessfully!")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    ShowMsg(ex.Message)
                End Try
            Case "Previous Page"
                'When we click on Previous Page -> must save all data on the form!
                For Each ctl As ucTabletCoatingBodyP6 In Me.pBody.Controls
                    ctl.SaveData()
                Next
                ' Detaching the handlers stops the shared menu bar from raising events into this
                ' form after it closes.
                RemoveHandler m_formMenuBar.ButtonSelectPile_Click, AddressOf m_formMenuBar_ButtonSelectPile_Click
                RemoveHandler m_formMenuBar.ButtonRemovePile_Click, AddressOf m_formMenuBar_ButtonRemovePile_Click
                Me.Close()
        End Select
    End Sub

    Private Sub frmTabletCoatingP6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim guidCoatingID As Guid = Nothing
        lblUserName.Text = g_strLogonShortName
        Dim objKey As Object
        Dim objValue As Object
        Dim TCtl As ucTabletCoatingBodyP6
        For Each objKey In m_hashtbPileList.Keys
            objValue = m_hashtbPileList.Item(objKey)

            ' An entry with no value gets guidCoatingID, which is still the default Guid.
            TCtl = New ucTabletCoatingBodyP6(If(objValue Is Nothing, guidCoatingID, CType(objValue, Guid)), CStr(objKey))
            ' The pile number becomes the control's Name, so later lookups by key and by Name can
            ' find it.
            TCtl.Name = CStr(objKey)
            Me.pBody.Controls.Add(TCtl)

            If objKey <> m_strPileNo Then
                TCtl.Hide()
            Else
                TCtl.Show()
            End If
        Next
    End Sub

    Private Sub m_formMenuBar_ButtonSelectPile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonSelectPile_Click
        m_strPileNo = m_formMenuBar.PileNumber
        'hide all control
        Dim CurCtl As ucTabletCoatingBodyP6 = Nothing
        For Each CurCtl In Me.pBody.Controls
            CurCtl.Visible = False
        Next
        ' For a new pile, its GUID is stored or updated in the table. The new body is added
        ' visible, while all the others were just hidden.
        If (Me.m_formMenuBar.IsNewSelectPileNumber = True) Then
            m_guidID = m_formMenuBar.CoatingGUID
            If (m_hashtbPileList.Contains(m_strPileNo) = True) Then
                m_hashtbPileList.Item(m_strPileNo) = m_guidID
            Else
                m_hashtbPileList.Add(m_strPileNo, m_guidID)
            End If
            Dim TCtl As New ucTabletCoatingBodyP6(m_guidID, m_strPileNo)
            TCtl.Name = m_strPileNo
            Me.pBody.Controls.Add(TCtl)
        Else
            ' An existing pile's body is found by the Name given when it was created.
            pBody.Controls.Item(m_strPileNo).Visible = True
        End If
    End Sub

    Private Sub m_formMenuBar_ButtonRemovePile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonRemovePile_Click
        Dim strPileNo As String = m_formMenuBar.RemovedPileNumber
        For Each CurCtl As ucTabletCoatingBodyP6 In Me.pBody.Controls
            If CurCtl.Name = strPileNo Then
                Me.pBody.Controls.Remove(CurCtl)
                CurCtl.Dispose()
                ' The loop stops right after the collection changes, so enumeration does not go on
                ' over the altered list.
                Exit For
            End If
        Next
    End Sub


End Class
