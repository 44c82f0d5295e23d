''' <summary>
''' A pile-selection bar: five pile buttons and a remove button sit in gbSelectPile, and m_ListPile
''' records every pile number currently shown on a button. Clicking an empty button opens a search
''' dialog and places the chosen pile on it unless that pile is already listed. Clicking a filled
''' button only makes it the active one. The remove button clears a chosen pile and re-clicks the
''' first remaining pile through PerformButtonClick. After each click an event is raised so the host
''' can read PileNumber, CoatingGUID, RemovedPileNumber and IsNewSelectPileNumber, and
''' FirstPileNumber is meant to seed btnPileNo1 before any clicks.
''' </summary>
Public Class ucTabletCoatingMenuBar
    ''' <summary>
    ''' Used for the duplicate check in btnSelectPile_Click. Entries are added when a pile is placed
    ''' on a button and removed by the remove dialog.
    ''' </summary>
    Private m_ListPile As New List(Of String)
    Private m_strPileNumber As String
    Private m_strRemovedPileNumber As String
    Private m_strFirstPileNumber As String
    Private m_strCoatingGuid As Guid = New Guid
    Private m_strFirstCoatingGuid As Guid = New Guid
    ''' <summary>
    ''' True only when the latest select click added a new pile from the search dialog, because
    ''' every click first resets it to False.
    ''' </summary>
    Private m_blnNewSelectPileNumber As Boolean = False

    Event ButtonSelectPile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ButtonRemovePile_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property RemovedPileNumber() As String
        Get
            Return m_strRemovedPileNumber
        End Get
        Set(ByVal strPileNumber As String)
            m_strRemovedPileNumber = strPileNumber
        End Set
    End Property

    Public Property PileNumber() As String
        Get
            Return m_strPileNumber
        End Get
        Set(ByVal strPileNumber As String)
            m_strPileNumber = strPileNumber
        End Set
    End Property
    Public Property CoatingGUID() As Guid
        Get
            Return m_strCoatingGuid
        End Get
        Set(ByVal strCoatingGuid As Guid)
            m_strCoatingGuid = strCoatingGuid
        End Set
    End Property
    Public Property FirstPileNumber() As String
        Get
            Return m_strFirstPileNumber
        End Get
        Set(ByVal strPileNumber As String)
            ' Each set writes the value onto btnPileNo1, appends it to m_ListPile and activates
            ' that button, so PileNumber takes the same value.
            m_strFirstPileNumber = strPileNumber
            btnPileNo1.Text = m_strFirstPileNumber
            m_ListPile.Add(m_strFirstPileNumber)

            SetActiveBtnSelectPile(btnPileNo1)
        End Set
    End Property
    Public Property FirstCoatingGUID() As Guid
        Get
            Return m_strFirstCoatingGuid
        End Get
        Set(ByVal strCoatingGuid As Guid)
            m_strFirstCoatingGuid = strCoatingGuid
        End Set
    End Property
    Public Property IsNewSelectPileNumber() As Boolean
        Get
            Return m_blnNewSelectPileNumber
        End Get
        Set(ByVal blnNewSelectPileNumber As Boolean)
            m_blnNewSelectPileNumber = blnNewSelectPileNumber
        End Set
    End Property

    ''' <summary>
    ''' A button counts as filled unless its text is empty or the placeholder "Select Pile...",
    ''' which is the text removal writes back.
    ''' </summary>
    Private Function CheckBtnSelectPileHasValue(ByVal btnSelectPile As Button) As Boolean
        If btnSelectPile.Text = "Select Pile..." Or btnSelectPile.Text = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Recolours every button in the group box: the given one turns green and its text becomes
    ''' PileNumber, filled ones become Highlight and empty ones become Control.
    ''' </summary>
    Private Sub SetActiveBtnSelectPile(ByVal btnSelectPile As Button)

        For Each control As Control In Me.gbSelectPile.Controls
            If control.GetType() Is GetType(Button) Then
                Dim btnSelectPileNo As Button = CType(control, Button)
                ' The remove button is excluded by reference so it is never recoloured.
                If Not (btnSelectPileNo Is Me.btnRemovePile) Then
                    If btnSelectPile Is btnSelectPileNo Then
                        btnSelectPileNo.BackColor = Color.Green
                        m_strPileNumber = btnSelectPile.Text
                    Else
                        If CheckBtnSelectPileHasValue(btnSelectPileNo) Then
                            btnSelectPileNo.BackColor = SystemColors.Highlight
                        Else
                            btnSelectPileNo.BackColor = SystemColors.Control
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub btnSelectPile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPileNo1.Click, btnPileNo2.Click, btnPileNo3.Click, btnPileNo4.Click, btnPileNo5.Click
        Dim btnSelectPile As Button = CType(sender, Button)
        m_blnNewSelectPileNumber = False

        If Not CheckBtnSelectPileHasValue(btnSelectPile) Then
            Using frmTabletCoatingSearchPileNo As New frmTabletCoatingSearch(Nothing, True)
                If frmTabletCoatingSearchPileNo.ShowDialog() = DialogResult.OK Then
                    Dim blnContain As Boolean
                    ' The comparison ignores case and surrounding spaces, so " p12 " matches
                    ' "P12", and Nothing entries are skipped.
                    blnContain = m_ListPile.Exists(Function(strPile) strPile IsNot Nothing AndAlso strPile.Trim.ToUpper = frmTabletCoatingSearchPileNo.PileNumber.Trim.ToUpper)
                    If blnContain Then
                        clsGeneralMethods.ShowMsg("You already selected this Pile Number. Please select another one.")
                    Else
                        m_strPileNumber = frmTabletCoatingSearchPileNo.PileNumber
                        m_strCoatingGuid = frmTabletCoatingSearchPileNo.CoatingGUID
                        btnSelectPile.Text = m_strPileNumber
                        m_blnNewSelectPileNumber = True
                        m_ListPile.Add(m_strPileNumber)
                        SetActiveBtnSelectPile(btnSelectPile)
                    End If

                End If
            End Using
        Else
            ' Reactivating a filled button leaves CoatingGUID unchanged and IsNewSelectPileNumber
            ' False.
            m_strPileNumber = btnSelectPile.Text
            SetActiveBtnSelectPile(btnSelectPile)
        End If

        ' Raised on every click, even after a cancelled dialog or a rejected duplicate, so
        ' handlers must check IsNewSelectPileNumber to know whether a pile was added.
        RaiseEvent ButtonSelectPile_Click(sender, e)
    End Sub

    Private Sub btnRemovePile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemovePile.Click
        Dim PileList As List(Of String) = New List(Of String)

        For Each control As Control In Me.gbSelectPile.Controls
            If control.GetType() Is GetType(Button) Then
                Dim btnSelectPileNo As Button = CType(control, Button)
                ' Here the remove button is skipped by its text containing "Remove" rather than by
                ' reference.
                If CheckBtnSelectPileHasValue(btnSelectPileNo) And Not btnSelectPileNo.Text.Contains("Remove") Then
                    PileList.Add(btnSelectPileNo.Text)
                End If
            End If
        Next

        ' At least two filled buttons are required, so the last pile can never be removed. With
        ' one, only the message is shown, but the event below is still raised.
        If PileList.Count > 1 Then
            PileList.Reverse()
            Using frmTabletCoatingRemovePile As New frmTabletCoatingRemovePile(PileList.ToArray())
                If frmTabletCoatingRemovePile.ShowDialog() = DialogResult.OK Then
                    m_strRemovedPileNumber = frmTabletCoatingRemovePile.RemovedPileNumber
                    ' Removal matches the exact string, so the dialog must return the text as it
                    ' appears on the button.
                    PileList.Remove(m_strRemovedPileNumber)
                    m_ListPile.Remove(m_strRemovedPileNumber)

                    For Each control As Control In Me.gbSelectPile.Controls
                        If control.GetType() Is GetType(Button) Then
                            Dim btnSelectPileNo As Button = CType(control, Button)
                            If btnSelectPileNo.Text = m_strRemovedPileNumber Then
                                btnSelectPileNo.Text = "Select Pile..."
                                btnSelectPileNo.BackColor = SystemColors.Control
                                ' PileList is already reversed and stripped of the removed pile.
                                ' For example, with dialog order [C, B, A] and C removed, B
                                ' becomes the active pile.
                                m_strPileNumber = PileList(0)
                                ' This re-enters btnSelectPile_Click for a filled button, so it
                                ' activates that button and raises ButtonSelectPile_Click before
                                ' ButtonRemovePile_Click fires.
                                Me.PerformButtonClick(m_strPileNumber)
                                Exit For
                            End If
                        End If
                    Next
                End If
            End Using
        Else
            clsGeneralMethods.ShowMsg("Please select another Pile Number before removing the last Pile.")
        End If

        RaiseEvent ButtonRemovePile_Click(sender, e)
    End Sub

    Private Sub ucTabletCoatingMenuBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Simulates a click on the first button whose text equals strPileNo exactly. If no button
    ''' matches, nothing happens.
    ''' </summary>
    Private Sub PerformButtonClick(ByVal strPileNo As String)
        For Each control As Control In Me.gbSelectPile.Controls
            If control.GetType() Is GetType(Button) Then
                Dim btnSelectPileNo As Button = CType(control, Button)
                If btnSelectPileNo.Text = strPileNo Then
                    btnSelectPileNo.PerformClick()
                    Exit For
                End If
            End If
        Next
    End Sub
End Class
