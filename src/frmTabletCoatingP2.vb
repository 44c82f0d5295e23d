''' <summary>
''' Runs the second page of a tablet-coating step, with one ucTabletCoatingBodyP2 panel per pile,
''' built from a table that maps pile numbers to coating GUIDs. Only the current pile's panel is
''' visible. The menu bar's select and remove events add, reveal or drop panels. Moving forward
''' saves every panel and opens frmTabletCoatingP3 modally, passing on the same GUID, pile number,
''' menu bar and pile table. Moving back saves the panels and closes this form.
''' </summary>
Public Class frmTabletCoatingP2
    Inherits System.Windows.Forms.Form

    Dim m_form As Form
    Dim m_guidID As System.Guid = New System.Guid
    Dim m_strPileNo As String = ""
    ''' <summary>
    ''' The Hashtable object is shared with the creator and the next page, so entries added here are
    ''' seen by them; keys are pile numbers and values are coating GUIDs or Nothing.
    ''' </summary>
    Dim m_hashtbPileList As System.Collections.Hashtable = New Collections.Hashtable
    Private WithEvents m_formMenuBar As ucTabletCoatingMenuBar

    Public Sub New(ByVal guidID As System.Guid, ByVal strPileNo As String, ByVal formMenuBar As ucTabletCoatingMenuBar, ByVal hashtbPileList As Hashtable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_formMenuBar = formMenuBar
        m_hashtbPileList = hashtbPileList

        ' A control has a single parent, so adding the shared menu bar here moves it out of the
        ' previous page's panel.
        pMenu.Controls.Add(m_formMenuBar)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key

            Case "Next Page"
                Try
                    ' Every control in pBody is cast to ucTabletCoatingBodyP2, so the panel must
                    ' hold only body panels.
                    For Each oucForm As ucTabletCoatingBodyP2 In pBody.Controls
                        oucForm.SaveData()
                    Next
                    m_form = New frmTabletCoatingP3(m_guidID, m_strPileNo, m_formMenuBar, m_hashtbPileList)
                    If m_form.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' The next page took the menu bar into its own panel, so it is added back
                        ' here on both outcomes.
                        pMenu.Controls.Add(m_formMenuBar)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        pMenu.Controls.Add(m_formMenuBar)
                    End If
                    m_form.Dispose()
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Previous Page"
                For Each oucForm As ucTabletCoatingBodyP2 In pBody.Controls
                    oucForm.SaveData()
                Next

                ' The menu bar outlives this form, so detach its handlers once saved or pile
                ' clicks would still reach a closed page.
                RemoveHandler m_formMenuBar.ButtonSelectPile_Click, AddressOf m_formMenuBar_ButtonSelectPile_Click
                RemoveHandler m_formMenuBar.ButtonRemovePile_Click, AddressOf m_formMenuBar_ButtonRemovePile_Click
                Me.Close()

        End Select
    End Sub

    Private Sub frmTabletCoatingP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName

        Dim guidCoatingID As System.Guid
        Try
            Me.Cursor = Cursors.WaitCursor

            For Each objKey As Object In m_hashtbPileList.Keys
                Dim guidCoatingKey As Object = m_hashtbPileList(objKey)
                ' Entries whose value is Nothing get the unassigned local instead of a cast.
                Dim ucFormBody As New ucTabletCoatingBodyP2(If(guidCoatingKey Is Nothing, guidCoatingID, DirectCast(guidCoatingKey, Guid)), CStr(objKey))

                ' Naming each panel by its pile number lets the select handler find it with
                ' Controls.Item and the remove handler match it.
                ucFormBody.Name = CStr(objKey)

                pBody.Controls.Add(ucFormBody)

                If objKey = m_strPileNo Then
                    ucFormBody.Show()
                Else
                    ucFormBody.Hide()
                End If
            Next
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub m_formMenuBar_ButtonSelectPile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonSelectPile_Click
        m_strPileNo = m_formMenuBar.PileNumber

        For Each oucForm As ucTabletCoatingBodyP2 In pBody.Controls
            oucForm.Visible = False
        Next

        ' For a new pile, its GUID is stored in the shared table, replacing any existing entry,
        ' and a panel is created. For a known pile such as "3", all panels are hidden and the one
        ' named "3" is shown again.
        If m_formMenuBar.IsNewSelectPileNumber = True Then
            m_guidID = m_formMenuBar.CoatingGUID

            If m_hashtbPileList.Contains(m_strPileNo) Then
                m_hashtbPileList.Item(m_strPileNo) = m_guidID
            Else
                m_hashtbPileList.Add(m_strPileNo, m_guidID)
            End If

            Dim ucFormBody As New ucTabletCoatingBodyP2(m_guidID, m_strPileNo)

            ucFormBody.Name = m_strPileNo

            pBody.Controls.Add(ucFormBody)
        Else
            pBody.Controls.Item(m_strPileNo).Visible = True
        End If
    End Sub

    Private Sub m_formMenuBar_ButtonRemovePile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_formMenuBar.ButtonRemovePile_Click
        ' Only the panel is removed and disposed; the pile table keeps its entry. Exit For leaves
        ' the loop right after changing the collection it is iterating.
        Dim strRemovePileNo As String = m_formMenuBar.RemovedPileNumber

        For Each oucForm As ucTabletCoatingBodyP2 In pBody.Controls
            If oucForm.Name = strRemovePileNo Then
                pBody.Controls.Remove(oucForm)
                oucForm.Dispose()

                Exit For
            End If
        Next
    End Sub

End Class
