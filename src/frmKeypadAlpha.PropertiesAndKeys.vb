' An on-screen keyboard dialog that edits one text box (txtText) through clicks on keypad buttons.
' Each button's Tag holds an integer key ID, which GetKey looks up in the m_akkKeys table. The
' Shift and Caps check boxes choose which of that key's four strings is inserted, and SetShiftMode
' uses the same choice to relabel the buttons. Edits splice strings into txtText.Text at the caret
' and then restore SelectionStart, because assigning Text moves the caret. Enter, Escape, or a
' carriage return typed into the box set DialogResult to OK or Cancel, and the caller reads the
' typed text through Value.
Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first because it creates lblPrompt and txtText. Unlike the
    ''' Prompt setter, this constructor leaves the form height as designed.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String, ByVal blnIsPassword As Boolean)

        InitializeComponent()
        lblPrompt.Text = strPrompt
        txtText.UseSystemPasswordChar = blnIsPassword

    End Sub

    'PROPERTIES:
    Public Property IsPassword() As Boolean
        Get
            ' No separate field is kept; the text box's masking flag is the only state.
            Return txtText.UseSystemPasswordChar
        End Get
        Set(ByVal value As Boolean)
            txtText.UseSystemPasswordChar = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return txtText.Text
        End Get
        Set(ByVal value As String)
            ' Selecting everything means the next text key, Backspace or Delete replaces the
            ' preset text as a whole, because those branches remove the selection first.
            txtText.Text = value
            txtText.SelectAll()
        End Set
    End Property

    Public Property Prompt() As String
        Get
            Return lblPrompt.Text
        End Get
        Set(ByVal value As String)
            lblPrompt.Text = value
            ' An empty or Nothing prompt gives the height 326, and any other text gives 355.
            If String.IsNullOrEmpty(value) Then
                Me.Height = 326
            Else
                Me.Height = 355
            End If
        End Set
    End Property

    'EVENTS:
    Private Sub butKeypad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but15.Click, butTab.Click, but16.Click, but17.Click, but18.Click, but19.Click, but20.Click, but21.Click, but22.Click, but23.Click, but24.Click, but25.Click, but26.Click, but27.Click, butBackspace.Click, but30.Click, but31.Click, but32.Click, but33.Click, but34.Click, but35.Click, but36.Click, but37.Click, but38.Click, but39.Click, but40.Click, but41.Click, but42.Click, but44.Click, but45.Click, but46.Click, but47.Click, but48.Click, but49.Click, but50.Click, but51.Click, but52.Click, but53.Click, but54.Click, butEnter.Click, but57.Click, but58.Click, but59.Click, but60.Click, but61.Click, but62.Click, but63.Click, but64.Click, but65.Click, but66.Click, but71.Click, butDelete.Click, butEscape.Click
        ' Every button in the Handles list comes here, so the sender is always a Button. The caret
        ' position is read once, before any edit, because each assignment to txtText.Text below
        ' moves the caret.
        Dim butKeypad As Button = sender
        Dim intSelStart As Integer = txtText.SelectionStart
        ' The highlight stays until MouseUp sets the button back to SystemColors.Control. The text
        ' box colour is reset to Window on every key.
        butKeypad.BackColor = SystemColors.Highlight
        txtText.BackColor = Color.FromKnownColor(KnownColor.Window)

        If butKeypad Is butBackspace Then
            ' If text is selected, Backspace removes the whole selection; otherwise it removes the
            ' character before the caret. For "abc" with the caret at 2, Remove(1, 1) gives "ac"
            ' with the caret at 1. At position 0 with no selection, nothing changes.
            If txtText.SelectionLength > 0 Then
                txtText.Text = txtText.Text.Remove(intSelStart, txtText.SelectionLength)
                txtText.SelectionStart = intSelStart
            ElseIf txtText.SelectionStart > 0 Then
                txtText.Text = txtText.Text.Remove(intSelStart - 1, 1)
                txtText.SelectionStart = intSelStart - 1
            End If
        ElseIf butKeypad Is butDelete AndAlso Not chkLShift.Checked AndAlso intSelStart < txtText.Text.Length Then
            If txtText.SelectionLength > 0 Then
                txtText.Text = txtText.Text.Remove(intSelStart, txtText.SelectionLength)
                txtText.SelectionStart = intSelStart
            ElseIf intSelStart < txtText.Text.Length Then
                ' The character after the caret is removed and the caret stays put: for "abc" with
                ' the caret at 1, the result is "ac" with the caret still at 1.
                txtText.Text = txtText.Text.Remove(intSelStart, 1)
                txtText.SelectionStart = intSelStart
            End If
        ElseIf butKeypad Is butEnter Then
            ' Setting DialogResult ends a form shown with ShowDialog, and the caller then reads
            ' Value.
            DialogResult = Windows.Forms.DialogResult.OK
        ElseIf butKeypad Is butEscape Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            'A text key
            Dim akkKey As KeyboardKey = GetKey(butKeypad.Tag)
            If akkKey.blnOutputsChar Then
                Dim strChar As String = akkKey.GetChar(chkLShift.Checked, chkCaps.Checked)
                ' A selection is deleted before inserting, so typing replaces the selected text.
                ' The caret is collapsed to where the selection began.
                If txtText.SelectionLength > 0 Then
                    txtText.Text = txtText.Text.Remove(intSelStart, txtText.SelectionLength)
                    txtText.SelectionStart = intSelStart
                    txtText.SelectionLength = 0
                End If
                ' The key's string is spliced in at the caret. For "ac" with the caret at 1,
                ' pressing key 32 with no Shift or Caps gives "a" & "e" & "c" = "aec", and the
                ' caret moves to 2.
                txtText.Text = txtText.Text.Substring(0, intSelStart) & strChar & txtText.Text.Substring(intSelStart)
                txtText.SelectionStart = intSelStart + strChar.Length
            End If
        End If
        ' Focus goes back to the text box after every key so the caret stays visible and physical
        ' typing continues there.
        txtText.Focus()
    End Sub

    Private Sub chkLShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLShift.CheckedChanged
        ' The two Shift boxes mirror each other. CheckedChanged fires only when the value actually
        ' changes, so setting the other box to the same value stops the echo after one round.
        chkRShift.Checked = chkLShift.Checked
        Me.SetShiftMode(chkLShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub chkRShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRShift.CheckedChanged
        chkLShift.Checked = chkRShift.Checked
        ' This mirrors the left Shift handler, so either Shift box gives the same state for
        ' inserts and captions.
        Me.SetShiftMode(chkRShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub chkCaps_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaps.CheckedChanged
        ' Caps only changes the captions here. Inserted text reads chkCaps.Checked again at each
        ' click.
        Me.SetShiftMode(chkLShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub txtText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
        ' A carriage return from a physical keyboard accepts the dialog like the on-screen Enter
        ' key. Marking the event Handled keeps the text box from processing that character.
        If e.KeyChar = vbCr Then
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub butKeypad_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles but15.MouseDown, butTab.MouseDown, but16.MouseDown, but17.MouseDown, but18.MouseDown, but19.MouseDown, but20.MouseDown, but21.MouseDown, but22.MouseDown, but23.MouseDown, but24.MouseDown, but25.MouseDown, but26.MouseDown, but27.MouseDown, butBackspace.MouseDown, but30.MouseDown, but31.MouseDown, but32.MouseDown, but33.MouseDown, but34.MouseDown, but35.MouseDown, but36.MouseDown, but37.MouseDown, but38.MouseDown, but39.MouseDown, but40.MouseDown, but41.MouseDown, but42.MouseDown, but44.MouseDown, but45.MouseDown, but46.MouseDown, but47.MouseDown, but48.MouseDown, but49.MouseDown, but50.MouseDown, but51.MouseDown, but52.MouseDown, but53.MouseDown, but54.MouseDown, butEnter.MouseDown, but57.MouseDown, but58.MouseDown, but59.MouseDown, but60.MouseDown, but61.MouseDown, but62.MouseDown, but63.MouseDown, but64.MouseDown, but65.MouseDown, but66.MouseDown, but71.MouseDown, butDelete.MouseDown, butEscape.MouseDown
        Dim butKeypad As Button = sender
        ' The highlight is set at press time so the key shows feedback before the click is
        ' processed.
        butKeypad.BackColor = SystemColors.Highlight
    End Sub

    Private Sub butKeypad_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles but15.MouseUp, butTab.MouseUp, but16.MouseUp, but17.MouseUp, but18.MouseUp, but19.MouseUp, but20.MouseUp, but21.MouseUp, but22.MouseUp, but23.MouseUp, but24.MouseUp, but25.MouseUp, but26.MouseUp, but27.MouseUp, butBackspace.MouseUp, but30.MouseUp, but31.MouseUp, but32.MouseUp, but33.MouseUp, but34.MouseUp, but35.MouseUp, but36.MouseUp, but37.MouseUp, but38.MouseUp, but39.MouseUp, but40.MouseUp, but41.MouseUp, but42.MouseUp, but44.MouseUp, but45.MouseUp, but46.MouseUp, but47.MouseUp, but48.MouseUp, but49.MouseUp, but50.MouseUp, but51.MouseUp, but52.MouseUp, but53.MouseUp, but54.MouseUp, butEnter.MouseUp, but57.MouseUp, but58.MouseUp, but59.MouseUp, but60.MouseUp, but61.MouseUp, but62.MouseUp, but63.MouseUp, but64.MouseUp, but65.MouseUp, but66.MouseUp, but71.MouseUp, butDelete.MouseUp, butEscape.MouseUp
        ' This 20 ms pause blocks the UI thread so the highlight stays visible briefly before the
        ' normal colour returns.
        System.Threading.Thread.Sleep(20)
        Dim butKeypad As Button = sender
        butKeypad.BackColor = SystemColors.Control
    End Sub

    Private Sub butKeypad_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles but15.MouseClick, butTab.MouseClick, but16.MouseClick, but17.MouseClick, but18.MouseClick, but19.MouseClick, but20.MouseClick, but21.MouseClick, but22.MouseClick, but23.MouseClick, but24.MouseClick, but25.MouseClick, but26.MouseClick, but27.MouseClick, butBackspace.MouseClick, but30.MouseClick, but31.MouseClick, but32.MouseClick, but33.MouseClick, but34.MouseClick, but35.MouseClick, but36.MouseClick, but37.MouseClick, but38.MouseClick, but39.MouseClick, but40.MouseClick, but41.MouseClick, but42.MouseClick, but44.MouseClick, but45.MouseClick, but46.MouseClick, but47.MouseClick, but48.MouseClick, but49.MouseClick, but50.MouseClick, but51.MouseClick, but52.MouseClick, but53.MouseClick, but54.MouseClick, butEnter.MouseClick, but57.MouseClick, but58.MouseClick, but59.MouseClick, but60.MouseClick, but61.MouseClick, but62.MouseClick, but63.MouseClick, but64.MouseClick, but65.MouseClick, but66.MouseClick, but71.MouseClick, butDelete.MouseClick, butEscape.MouseClick
        Dim butKeypad As Button = sender
        ' This sets the same highlight again on MouseClick, as the Click handler also does.
        butKeypad.BackColor = SystemColors.Highlight
    End Sub

    'FUNCTIONS AND SUBS:
    Private Sub SetShiftMode(ByVal blnShifted As Boolean, ByVal blnCapsLock As Boolean)
        ' Me.Controls holds only the form's direct children, so buttons placed inside containers
        ' are not relabelled.
        For Each obj As Object In Me.Controls
            If TypeOf obj Is Button Then
                Dim butKeypad As Button = obj
                ' Buttons without a numeric Tag, such as the Shift and Caps check boxes or any
                ' untagged button, are skipped.
                If butKeypad.Tag IsNot Nothing AndAlso IsNumeric(butKeypad.Tag) Then
                    Dim akkKey As KeyboardKey = GetKey(butKeypad.Tag)
                    ' This skips the -1 key that GetKey returns for an ID not in the table, so
                    ' such buttons keep their designer text.
                    If akkKey.intKeyID >= 0 Then
                        ' A lone "&" in a button caption is taken as a mnemonic prefix and not
                        ' shown, so it is doubled to display one ampersand. This happens for key
                        ' 22 with Shift.
                        If akkKey.GetChar(blnShifted, blnCapsLock) = "&" Then
                            'Magical method of displaying a single ampersand:
                            butKeypad.Text = "&&"
                        Else
                            ' Each button shows the string it will insert in the current mode; for
                            ' example, key 16 reads "!" while Shift is on.
                            butKeypad.Text = akkKey.GetChar(blnShifted, blnCapsLock)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' A key is an ID, a flag saying whether it inserts text, and one string for each Shift/Caps
    ''' combination. GetChar picks among these, for both insertion and captions.
    ''' </summary>
    Private Structure KeyboardKey
        Dim intKeyID As Integer
        Dim blnOutputsChar As Boolean
        Dim strNormal As String
        Dim strShift As String
        Dim strCaps As String
        Dim strShiftCaps As String

        ''' <summary>
        ''' This gives the same string in all four modes. It is used for function keys, the space
        ''' key and the numeric keypad.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strNormal
            Me.strCaps = strNormal
            Me.strShiftCaps = strNormal
        End Sub

        ''' <summary>
        ''' This gives digit and punctuation keys Caps no effect: key 16 gives "1" without Shift and
        ''' "!" with Shift, whatever the Caps state.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String, ByVal strShift As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strShift
            Me.strCaps = strNormal
            Me.strShiftCaps = strShift
        End Sub

        ''' <summary>
        ''' Letters pass their strings in the order lower, upper, upper, lower, so Shift while Caps
        ''' is on gives lowercase. For example, key 30 gives "q" with both set.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String, ByVal strShift As String, ByVal strCaps As String, ByVal strShiftCaps As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strShift
            Me.strCaps = strCaps
            Me.strShiftCaps = strShiftCaps
        End Sub

        Public Function GetChar(ByVal blnShifted As Boolean, ByVal blnCapsLock As Boolean) As String
            ' The four branches cover the four Shift/Caps combinations, each returning the
            ' matching string.
            If Not blnShifted AndAlso Not blnCapsLock Then
                Return strNormal
            ElseIf blnShifted AndAlso Not blnCapsLock Then
                Return strShift
            ElseIf Not blnShifted AndAlso blnCapsLock Then
                Return strCaps
            ElseIf blnShifted AndAlso blnCapsLock Then
                Return strShiftCaps
            Else
                Return Nothing
            End If
        End Function

    End Structure

    ''' <summary>
    ''' Each entry's ID equals its array position, from 0 to 92. Entries with blnOutputsChar False
    ''' never insert text; their strings only appear as captions on buttons that carry their ID.
    ''' </summary>
    Private m_akkKeys() As KeyboardKey = {New KeyboardKey(0, False, "Esc"), _
        New KeyboardKey(1, False, "F1"), New KeyboardKey(2, False, "F2"), _
        New KeyboardKey(3, False, "F3"), New KeyboardKey(4, False, "F4"), _
        New KeyboardKey(5, False, "F5"), New KeyboardKey(6, False, "F6"), _
        New KeyboardKey(7, False, "F7"), New KeyboardKey(8, False, "F8"), _
        New KeyboardKey(9, False, "F9"), New KeyboardKey(10, False, "F10"), _
        New KeyboardKey(11, False, "F11"), New KeyboardKey(12, False, "F12"), _
        New KeyboardKey(13, False, "Prt Sc"), New KeyboardKey(14, False, "Del"), _
        New KeyboardKey(15, True, "`", "~"), New KeyboardKey(16, True, "1", "!"), _
        New KeyboardKey(17, True, "2", "@"), New KeyboardKey(18, True, "3", "#"), _
        New KeyboardKey(19, True, "4", "$"), New KeyboardKey(20, True, "5", "%"), _
        New KeyboardKey(21, True, "6", "^"), New KeyboardKey(22, True, "7", "&"), _
        New KeyboardKey(23, True, "8", "*"), New KeyboardKey(24, True, "9", "("), _
        New KeyboardKey(25, True, "0", ")"), New KeyboardKey(26, True, "-", "_"), _
        New KeyboardKey(27, True, "=", "+"), New KeyboardKey(28, False, "←"), _
        New KeyboardKey(29, False, "⇥"), New KeyboardKey(30, True, "q", "Q", "Q", "q"), _
        New KeyboardKey(31, True, "w", "W", "W", "w"), New KeyboardKey(32, True, "e", "E", "E", "e"), _
        New KeyboardKey(33, True, "r", "R", "R", "r"), New KeyboardKey(34, True, "t", "T", "T", "t"), _
        New KeyboardKey(35, True, "y", "Y", "Y", "y"), New KeyboardKey(36, True, "u", "U", "U", "u"), _
        New KeyboardKey(37, True, "i", "I", "I", "i"), New KeyboardKey(38, True, "o", "O", "O", "o"), _
        New KeyboardKey(39, True, "p", "P", "P", "p"), New KeyboardKey(40, True, "[", "{"), _
        New KeyboardKey(41, True, "]", "}"), New KeyboardKey(42, True, "\", "|"), _
        New KeyboardKey(43, False, "Caps"), New KeyboardKey(44, True, "a", "A", "A", "a"), _
        New KeyboardKey(45, True, "s", "S", "S", "s"), New KeyboardKey(46, True, "d", "D", "D", "d"), _
        New KeyboardKey(47, True, "f", "F", "F", "f"), New KeyboardKey(48, True, "g", "G", "G", "g"), _
        New KeyboardKey(49, True, "h", "H", "H", "h"), New KeyboardKey(50, True, "j", "J", "J", "j"), _
        New KeyboardKey(51, True, "k", "K", "K", "k"), New KeyboardKey(52, True, "l", "L", "L", "l"), _
        New KeyboardKey(53, True, ";", ":"), New KeyboardKey(54, True, "'", """"), _
        New KeyboardKey(55, False, "↩ Enter"), New KeyboardKey(56, False, "SHIFT"), _
        New KeyboardKey(57, True, "z", "Z", "Z", "z"), New KeyboardKey(58, True, "x", "X", "X", "x"), _
        New KeyboardKey(59, True, "c", "C", "C", "c"), New KeyboardKey(60, True, "v", "V", "V", "v"), _
        New KeyboardKey(61, True, "b", "B", "B", "b"), New KeyboardKey(62, True, "n", "N", "N", "n"), _
        New KeyboardKey(63, True, "m", "M", "M", "m"), New KeyboardKey(64, True, ",", "<"), _
        New KeyboardKey(65, True, ".", ">"), New KeyboardKey(66, True, "/", "?"), _
        New KeyboardKey(67, False, "SHIFT"), New KeyboardKey(68, False, "ctrl"), _
        New KeyboardKey(69, False, ""), New KeyboardKey(70, False, "alt"), _
        New KeyboardKey(71, True, " "), _
        New KeyboardKey(72, False, "alt"), New KeyboardKey(73, False, ""), _
        New KeyboardKey(74, False, ""), New KeyboardKey(75, False, "ctrl"), _
        New KeyboardKey(76, False, "Num Lock"), New KeyboardKey(77, True, "/"), _
        New KeyboardKey(78, True, "*"), New KeyboardKey(79, True, "-"), _
        New KeyboardKey(80, True, "7"), New KeyboardKey(81, True, "8"), _
        New KeyboardKey(82, True, "9"), New KeyboardKey(83, True, "+"), _
        New KeyboardKey(84, True, "4"), New KeyboardKey(85, True, "5"), _
        New KeyboardKey(86, True, "6"), New KeyboardKey(87, True, "1"), _
        New KeyboardKey(88, True, "2"), New KeyboardKey(89, True, "3"), _
        New KeyboardKey(90, False, "ENT"), New KeyboardKey(91, True, "0"), _
        New KeyboardKey(92, True, ".")}

    Private Function GetKey(ByVal intKeyID As Integer) As KeyboardKey
        ' This is a linear scan that returns the first entry whose ID matches, so adding a second
        ' entry with an existing ID has no effect.
        For Each kkKey As KeyboardKey In m_akkKeys
            If kkKey.intKeyID = intKeyID Then Return kkKey
        Next
        ' No match gives a key with ID -1, no output and an empty string. Callers test intKeyID or
        ' blnOutputsChar instead of handling an error.
        Return New KeyboardKey(-1, False, "")
    End Function

    Private Sub frmKeypadAlpha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
