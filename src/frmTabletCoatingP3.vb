' Hosts one body control per pile from a shared pile table, shows only the current pile's control,
' and borrows the menu bar passed in from the previous page. Explorer bar items save every pile's
' data, then either open the next page as a modal dialog with the same identifier, pile, menu bar
' and table, or close back to the previous page. Menu bar events switch the visible pile, create a
' control for a newly selected pile, or remove a pile from both the panel and the table. The table
' is held by reference, so its changes are seen by the caller.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmTabletCoatingP3
    Private m_form As Form
    Private m_guidID As Guid = New Guid
    Private m_strPileNo As String = ""
    Private m_hashtbPileList As Hashtable = New Hashtable
    Private WithEvents m_formMenuBar As ucTabletCoatingMenuBar


    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String, ByVal formMenuBar As ucTabletCoatingMenuBar, ByVal hashtbPileList As Hashtable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_formMenuBar = formMenuBar
        m_hashtbPileList = hashtbPileList
        ' A control has one parent, so adding the menu bar here moves it out of the previous
        ' page's panel.
        pMenu.Controls.Add(m_formMenuBar)

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key

            Case "Next Page"
                Try
                    For Each ctrl As ucTabletCoatingBodyP3 In pBody.Controls
                        ctrl.SaveData()
                    Next

                    ' The next page receives the same menu bar and moves it into its own panel, so
                    ' both branches below take it back.
                    m_form = New frmTabletCoatingP4(m_guidID, m_strPileNo, m_formMenuBar, m_hashtbPileList)
                    If m_form.ShowDialog() = DialogResult.OK Then
                        ' The shared menu bar is taken back before the next page is disposed.
                        pMenu.Controls.Add(m_formMenuBar)
                        ' Setting DialogResult closes this modal form, passing OK back down the
                        ' chain of pages.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        pMenu.Controls.Add(m_formMenuBar)
                    End If
                    m_form.Dispose()

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Previous Page"
                For Each ctrl As ucTabletCoatingBodyP3 In pBody.Controls
                    ctrl.SaveData()
                Next
                ' The menu bar outlives this form, so its events are unhooked before closing to
                ' stop them reaching a closed page.
                RemoveHandler m_formMenuBar.ButtonSelectPile_Click, AddressOf m_formMenuBar_ButtonSelectPile_Click
                RemoveHandler m_formMenuBar.ButtonRemovePile_Click, AddressOf m_formMenuBar_ButtonRemovePile_Click
                Me.Close()
        End Select
    End Sub

    Private Sub frmTabletCoatingP3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblUserName.Text = g_strLogonShortName

        Dim objPileNo As Object
        For Each objPileNo In m_hashtbPileList.Keys
            Dim ctrl As ucTabletCoatingBodyP3
            Dim objGuid As Object = m_hashtbPileList(objPileNo)
            Dim guidTemp As Guid = New Guid
            ' A pile stored with Nothing gets a freshly constructed Guid instead.
            If objGuid Is Nothing Then
                ctrl = New ucTabletCoatingBodyP3(guidTemp, CStr(objPileNo))
            Else
                ctrl = New ucTabletCoatingBodyP3(CType(objGuid, Guid), CStr(objPileNo))
            End If

            ' The pile number as Name lets the select handler look the control up with
            ' Controls.Item and lets removal match it.
            ctrl.Name = CStr(objPileNo)
            pBody.Controls.Add(ctrl)

            ' Only the control for the pile passed to the constructor starts visible.
            If objPileNo <> m_strPileNo Then
                ctrl.Hide()
            Else
                ctrl.Show()
            End If
        Next
    End Sub

    Private Sub m_formMenuBar_ButtonSelectPile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonSelectPile_Click
        m_strPileNo = m_formMenuBar.PileNumber
        For Each tmpCtrl As ucTabletCoatingBodyP3 In pBody.Controls
            tmpCtrl.Visible = False
        Next

        ' A new pile has its identifier stored or replaced in the table and gets a new control,
        ' which stays visible as added; an existing pile's control is looked up by name and shown
        ' again.
        If m_formMenuBar.IsNewSelectPileNumber Then
            m_guidID = m_formMenuBar.CoatingGUID

            If m_hashtbPileList.Contains(m_strPileNo) Then
                m_hashtbPileList.Item(m_strPileNo) = m_guidID
            Else
                m_hashtbPileList.Add(m_strPileNo, m_guidID)
            End If

            Dim ctrl As ucTabletCoatingBodyP3 = New ucTabletCoatingBodyP3(m_guidID, m_strPileNo)
            ctrl.Name = m_strPileNo
            pBody.Controls.Add(ctrl)
        Else
            pBody.Controls.Item(m_strPileNo).Visible = True
        End If
    End Sub

    Private Sub m_formMenuBar_ButtonRemovePile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonRemovePile_Click
        Dim removePileNumber As String = m_formMenuBar.RemovedPileNumber

        For Each tmpCtrl As ucTabletCoatingBodyP3 In pBody.Controls
            If tmpCtrl.Name = removePileNumber Then
                m_hashtbPileList.Remove(removePileNumber)
                pBody.Controls.Remove(tmpCtrl)
                tmpCtrl.Dispose()
                ' Leaving the loop right after removal avoids iterating a collection that has just
                ' changed.
                Exit For

            End If
        Next
    End Sub

End Class
