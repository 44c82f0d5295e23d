''' <summary>
''' A page in a sequence of modal forms that shows one ucTabletCoatingBodyP4 per pile in pBody, with
''' only the current pile's body visible. It also hosts a menu bar that is shared with the other
''' pages. The pile-number-to-GUID Hashtable is held by reference, so piles added here are visible
''' to whoever passed it in. Moving forward saves every body and opens the next page with the same
''' GUID, pile number, menu bar and table. Moving back saves every body, detaches the menu bar
''' handlers and closes the page.
''' </summary>
Public Class frmTabletCoatingP4
    Private m_form As Form
    Private m_guidID As Guid = Nothing
    Private m_strPileNo As String = ""
    Private m_hashtbPileList As New Hashtable
    Private WithEvents m_formMenuBar As ucTabletCoatingMenuBar

    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String, ByVal formMenuBar As ucTabletCoatingMenuBar, ByVal hashtbPileList As Hashtable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_formMenuBar = formMenuBar
        m_hashtbPileList = hashtbPileList

        ' Puts the shared menu bar instance inside this page's menu panel.
        Me.pMenu.Controls.Add(m_formMenuBar)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Next Page"
                Try
                    ' The loop casts every control in pBody to the body type, so any other kind of
                    ' control there would throw; inside this Try that error is only shown as a
                    ' message.
                    For Each monitor As ucTabletCoatingBodyP4 In pBody.Controls
                        monitor.SaveData()
                    Next

                    m_form = New frmTabletCoatingP5(m_guidID, m_strPileNo, m_formMenuBar, m_hashtbPileList)

                    ' Both branches put the menu bar back in pMenu so it is hosted here again
                    ' whatever the next page did with it.
                    If m_form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        pMenu.Controls.Add(m_formMenuBar)
                        ' If this page was itself opened with ShowDialog, setting DialogResult
                        ' closes it and passes OK back to its opener, so one OK closes the whole
                        ' chain.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        'Return to current form
                        pMenu.Controls.Add(m_formMenuBar)
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here.
                    m_form.Dispose()

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            Case "Previous Page"
                For Each monitor As ucTabletCoatingBodyP4 In pBody.Controls
                    monitor.SaveData()
                Next
                ' The menu bar outlives this page, so its handlers are detached before closing.
                RemoveHandler m_formMenuBar.ButtonSelectPile_Click, AddressOf m_formMenuBar_ButtonSelectPile_Click
                RemoveHandler m_formMenuBar.ButtonRemovePile_Click, AddressOf m_formMenuBar_ButtonRemovePile_Click
                Me.Close()
        End Select
    End Sub

    Private Sub frmTabletCoatingP4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblUserName.Text = g_strLogonShortName

        ' Each body control is named by its pile number, which is what allows the later lookup by
        ' name through pBody.Controls(key).
        For Each objPileNo In m_hashtbPileList.Keys
            Dim monitor As New ucTabletCoatingBodyP4(CType(m_hashtbPileList(objPileNo), Guid), CStr(objPileNo))

            monitor.Name = objPileNo
            Me.pBody.Controls.Add(monitor)
            If objPileNo <> m_strPileNo Then
                monitor.Hide()
            Else
                monitor.Show()
            End If
        Next
    End Sub

    Private Sub m_formMenuBar_ButtonSelectPile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_formMenuBar.ButtonSelectPile_Click
        ' Repopulate the control references
        m_strPileNo = m_formMenuBar.PileNumber

        ' Hide all the monitors
        For Each monitor As ucTabletCoatingBodyP4 In pBody.Controls
            monitor.Visible = False
        Next

        ' Check whether the pile number is existing in the coating monitor body
        If m_formMenuBar.IsNewSelectPileNumber Then
            m_guidID = m_formMenuBar.CoatingGUID

            ' Check whether the pile number is existing in the pile number list hashtable
            If m_hashtbPileList.Contains(m_strPileNo) Then
                m_hashtbPileList(m_strPileNo) = m_guidID
            Else
                m_hashtbPileList.Add(m_strPileNo, m_guidID)
            End If

            Dim monitor As New ucTabletCoatingBodyP4(m_guidID, m_strPileNo)

            monitor.Name = m_strPileNo
            Me.pBody.Controls.Add(monitor)
        Else
            ' Finds the existing body by the Name key given to it when it was created.
            pBody.Controls(m_strPileNo).Visible = True
        End If

    End Sub

    Private Sub m_formMenuBar_ButtonRemovePile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonRemovePile_Click
        Dim strRemovedPileNo As String = m_formMenuBar.RemovedPileNumber

        ' The loop exits right after the removal because the collection being enumerated has just
        ' changed.
        For Each monitor As ucTabletCoatingBodyP4 In Me.pBody.Controls
            If monitor.Name = strRemovedPileNo Then
                Me.pBody.Controls.Remove(monitor)
                monitor.Dispose()
                Exit For
            End If
        Next
    End Sub

End Class
