' Manages one page of a multi-page tablet coating entry, holding one body control per pile and
' showing only the current pile's body. The pile list maps pile numbers to coating GUIDs. The pile
' list and the menu bar are passed in as references and handed on to the next page form, so both
' pages work on the same objects. Menu bar events switch to a pile, add a new pile's body, or
' remove a pile's body. Navigating either way first saves every body.
Imports System.Collections.Generic

Public Class frmTabletCoatingP5

#Region "Member variables"
    Private m_form As Form
    Private m_guidID As Guid = Nothing
    Private m_strPileNo As String = String.Empty
    Private WithEvents m_formMenuBar As ucTabletCoatingMenuBar
    Private m_hashtbPileList As New Hashtable
#End Region

#Region "Constructor"
    Public Sub New(ByVal guidID As Guid, _
                   ByVal strPileNo As String, _
                   ByVal formMenuBar As ucTabletCoatingMenuBar, _
                   ByVal hashtbPileList As Hashtable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_formMenuBar = formMenuBar
        m_hashtbPileList = hashtbPileList
        ' A control can have only one parent, so adding the shared menu bar here moves it out of
        ' whatever panel held it before.
        pMenu.Controls.Add(m_formMenuBar)
    End Sub
#End Region

#Region "Form Event Handlers"
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strItemKey As String = e.Item.Key
        Select Case strItemKey
            Case "Next Page"
                Try
                    ' Hidden bodies are saved too, so edits made on any pile are kept.
                    For Each ucBody As ucTabletCoatingBodyP5 In pBody.Controls
                        ucBody.SaveData()
                    Next

                    m_form = New frmTabletCoatingP6(m_guidID, m_strPileNo, m_formMenuBar, m_hashtbPileList)
                    If m_form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The menu bar is added back on either result so this form has it again
                        ' after the next page has used it.
                        pMenu.Controls.Add(m_formMenuBar)
                        ' Setting DialogResult closes this modal form and returns OK to the form
                        ' that opened it.
                        DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        pMenu.Controls.Add(m_formMenuBar)
                    End If
                    m_form.Dispose()
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Previous Page"
                For Each ucBody As ucTabletCoatingBodyP5 In pBody.Controls
                    ucBody.SaveData()
                Next
                ' The menu bar is shared with the previous page, so this form must stop reacting
                ' to its pile clicks once closed.
                RemoveHandler m_formMenuBar.ButtonSelectPile_Click, AddressOf m_formMenuBar_ButtonSelectPile_Click
                RemoveHandler m_formMenuBar.ButtonRemovePile_Click, AddressOf m_formMenuBar_ButtonRemovePile_Click
                Me.Close()
        End Select
    End Sub

    Private Sub frmTabletCoatingP5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName
        For Each objKey As Object In m_hashtbPileList.Keys
            ' The body's Name is set to its pile number so it can later be found by name in the
            ' panel's Controls collection.
            Dim ucLoad As ucTabletCoatingBodyP5 = New ucTabletCoatingBodyP5(CType(m_hashtbPileList(objKey), Guid), CStr(objKey))
            ucLoad.Name = objKey
            pBody.Controls.Add(ucLoad)
            ' Only the body for the starting pile is shown. For example, with piles "1" and "2"
            ' and starting pile "2", body "1" is hidden.
            If objKey <> m_strPileNo Then
                ucLoad.Hide()
            Else
                ucLoad.Show()
            End If
        Next
    End Sub
#End Region

#Region "Menu Event Handlers"
    Private Sub m_formMenuBar_ButtonSelectPile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonSelectPile_Click
        m_strPileNo = m_formMenuBar.PileNumber
        For Each objucBody As ucTabletCoatingBodyP5 In pBody.Controls
            objucBody.Visible = False
        Next

        ' A new pile number stores or overwrites its GUID in the shared pile list and gets a fresh
        ' body. Otherwise the existing body is found by name and shown.
        If m_formMenuBar.IsNewSelectPileNumber Then
            m_guidID = m_formMenuBar.CoatingGUID
            If m_hashtbPileList.Contains(m_strPileNo) Then
                m_hashtbPileList.Item(m_strPileNo) = m_guidID
            Else
                m_hashtbPileList.Add(m_strPileNo, m_guidID)
            End If
            Dim ucLoad As ucTabletCoatingBodyP5 = New ucTabletCoatingBodyP5(m_guidID, m_strPileNo)
            ucLoad.Name = m_strPileNo
            pBody.Controls.Add(ucLoad)
        Else
            pBody.Controls.Item(m_strPileNo).Visible = True
        End If
    End Sub

    Private Sub m_formMenuBar_ButtonRemovePile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonRemovePile_Click
        Dim strRemovePileNumber As String = m_formMenuBar.RemovedPileNumber
        ' Exit For stops the loop right after the collection has been changed, so at most one body
        ' is removed.
        For Each objucBody As ucTabletCoatingBodyP5 In pBody.Controls
            If objucBody.Name = strRemovePileNumber Then
                pBody.Controls.Remove(objucBody)
                objucBody.Dispose()
                Exit For
            End If
        Next
    End Sub
#End Region

End Class
