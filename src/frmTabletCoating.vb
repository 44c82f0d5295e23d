' Keeps one tablet-coating body panel per pile number inside pBody, each named by its pile number.
' A single menu bar control drives the panels: its select event shows one panel and hides the
' rest, adding a panel for a new pile, and its remove event deletes a panel. m_hashtbPileList
' pairs each pile number with its coating GUID. Moving on saves every panel, then passes the same
' menu bar and pile table to the second page, whose OK result also sets this form's result to OK.
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmTabletCoating


    Private m_form As Form

    Private m_guidID As System.Guid = New System.Guid
    Private m_strPileNo As String = ""
    Private m_btnSolventCleaning As Boolean = False

    Private m_blnStartTimeSelected As Boolean = False
    Private m_blnFinishTimeSelected As Boolean = False

    ''' <summary>
    ''' Keys are pile numbers and values are coating GUIDs; the same Hashtable is handed to the
    ''' second page, so its changes are seen here.
    ''' </summary>
    Dim m_hashtbPileList As New Hashtable
    ''' <summary>
    ''' Declared WithEvents so the menu bar's remove and select button events reach the handlers
    ''' below.
    ''' </summary>
    Private WithEvents m_formMenuBar As ucTabletCoatingMenuBar

    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_formMenuBar = New ucTabletCoatingMenuBar
        pMenu.Controls.Add(m_formMenuBar)
    End Sub


    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick


        Select Case e.Item.Key

            Case "Next Page"

                Try
                    ' Hidden panels are saved too; if any save throws, the next page never opens
                    ' and the message is shown instead.
                    For Each ctl As ucTabletCoatingBody In pBody.Controls
                        ctl.SaveData()
                    Next

                    m_form = New frmTabletCoatingP2(m_guidID, m_strPileNo, m_formMenuBar, m_hashtbPileList)
                    If m_form.ShowDialog = Windows.Forms.DialogResult.OK Then
                        DialogResult = Windows.Forms.DialogResult.OK

                    Else
                        ' If user cancel the form add the menu bar back to this form
                        pMenu.Controls.Add(m_formMenuBar)
                    End If
                    m_form.Dispose()

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Close"

                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If

        End Select

    End Sub

    Private Sub frmTabletCoating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName

        ' Checking first makes a repeated pile number overwrite its GUID, because Hashtable.Add
        ' throws on a duplicate key.
        If m_hashtbPileList.Contains(m_strPileNo) Then
            m_hashtbPileList.Item(m_strPileNo) = m_guidID
        Else
            m_hashtbPileList.Add(m_strPileNo, m_guidID)
        End If

        m_formMenuBar.FirstPileNumber = m_strPileNo
        m_formMenuBar.FirstCoatingGUID = m_guidID

        Dim tableletCoatingBody As New ucTabletCoatingBody(m_guidID, m_strPileNo)
        ' Naming the panel by pile number is what lets the select and remove handlers find it
        ' later.
        tableletCoatingBody.Name = m_strPileNo
        pBody.Controls.Add(tableletCoatingBody)

    End Sub

    Private Sub m_formMenuBar_ButtonRemovePile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonRemovePile_Click

        Dim strPileNumber As String = m_formMenuBar.RemovedPileNumber

        ' Exit For is needed because removing from pBody.Controls during For Each would break the
        ' enumeration; if no panel matches, the table is untouched.
        For Each ucPile As ucTabletCoatingBody In pBody.Controls
            If ucPile.Name = strPileNumber Then
                m_hashtbPileList.Remove(strPileNumber)
                pBody.Controls.Remove(ucPile)
                ucPile.Dispose()
                Exit For
            End If
        Next
    End Sub

    Private Sub m_formMenuBar_ButtonSelectPile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_formMenuBar.ButtonSelectPile_Click

        m_strPileNo = m_formMenuBar.PileNumber

        For Each ctl As ucTabletCoatingBody In pBody.Controls
            ctl.Visible = False
        Next

        ' A pile the menu bar marks as new gets a fresh panel bound to the menu bar's GUID;
        ' otherwise its existing panel is unhidden.
        If m_formMenuBar.IsNewSelectPileNumber Then

            m_guidID = m_formMenuBar.CoatingGUID

            If m_hashtbPileList.Contains(m_strPileNo) Then
                m_hashtbPileList.Item(m_strPileNo) = m_guidID
            Else
                m_hashtbPileList.Add(m_strPileNo, m_guidID)
            End If

            Dim tableletCoatingBody As New ucTabletCoatingBody(m_guidID, m_strPileNo)
            tableletCoatingBody.Name = m_strPileNo
            pBody.Controls.Add(tableletCoatingBody)

        Else

            ' Requires a panel with this name to already exist in pBody.
            pBody.Controls(m_strPileNo).Visible = True

        End If

    End Sub

End Class
