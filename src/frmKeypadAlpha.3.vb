Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first argument of each key equals its position in this array, 0 to 92, so adding or
    ''' removing a key means renumbering every key after it. A label alone does not identify a key.
    ''' SHIFT, alt and ctrl each appear twice, and three keys have empty labels. The digits, "/",
    ''' "*", "-" and "." occur both on the main block and on the number pad.
    ''' </summary>
    Private m_akkKeys() As KeyboardKey = {
        New KeyboardKey(0, False, "Esc"),
        New KeyboardKey(1, False, "F1"),
        New KeyboardKey(2, False, "F2"),
        New KeyboardKey(3, False, "F3"),
        New KeyboardKey(4, False, "F4"),
        New KeyboardKey(5, False, "F5"),
        New KeyboardKey(6, False, "F6"),
        New KeyboardKey(7, False, "F7"),
        New KeyboardKey(8, False, "F8"),
        New KeyboardKey(9, False, "F9"),
        New KeyboardKey(10, False, "F10"),
        New KeyboardKey(11, False, "F11"),
        New KeyboardKey(12, False, "F12"),
        New KeyboardKey(13, False, "Prt Sc"),
        New KeyboardKey(14, False, "Del"),
        New KeyboardKey(15, True, "`", "~"),
        New KeyboardKey(16, True, "1", "!"),
        New KeyboardKey(17, True, "2", "@"),
        New KeyboardKey(18, True, "3", "#"),
        New KeyboardKey(19, True, "4", "$"),
        New KeyboardKey(20, True, "5", "%"),
        New KeyboardKey(21, True, "6", "^"),
        New KeyboardKey(22, True, "7", "&"),
        New KeyboardKey(23, True, "8", "*"),
        New KeyboardKey(24, True, "9", "("),
        New KeyboardKey(25, True, "0", ")"),
        New KeyboardKey(26, True, "-", "_"),
        New KeyboardKey(27, True, "=", "+"),
        New KeyboardKey(28, False, "←"),
        New KeyboardKey(29, False, "⇥"),
        New KeyboardKey(30, True, "q", "Q", "Q", "q"),
        New KeyboardKey(31, True, "w", "W", "W", "w"),
        New KeyboardKey(32, True, "e", "E", "E", "e"),
        New KeyboardKey(33, True, "r", "R", "R", "r"),
        New KeyboardKey(34, True, "t", "T", "T", "t"),
        New KeyboardKey(35, True, "y", "Y", "Y", "y"),
        New KeyboardKey(36, True, "u", "U", "U", "u"),
        New KeyboardKey(37, True, "i", "I", "I", "i"),
        New KeyboardKey(38, True, "o", "O", "O", "o"),
        New KeyboardKey(39, True, "p", "P", "P", "p"),
        New KeyboardKey(40, True, "[", "{"),
        New KeyboardKey(41, True, "]", "}"),
        New KeyboardKey(42, True, "\", "|"),
        New KeyboardKey(43, False, "Caps"),
        New KeyboardKey(44, True, "a", "A", "A", "a"),
        New KeyboardKey(45, True, "s", "S", "S", "s"),
        New KeyboardKey(46, True, "d", "D", "D", "d"),
        New KeyboardKey(47, True, "f", "F", "F", "f"),
        New KeyboardKey(48, True, "g", "G", "G", "g"),
        New KeyboardKey(49, True, "h", "H", "H", "h"),
        New KeyboardKey(50, True, "j", "J", "J", "j"),
        New KeyboardKey(51, True, "k", "K", "K", "k"),
        New KeyboardKey(52, True, "l", "L", "L", "l"),
        New KeyboardKey(53, True, ";", ":"),
        New KeyboardKey(54, True, "'", """"),
        New KeyboardKey(55, False, "↩ Enter"),
        New KeyboardKey(56, False, "SHIFT"),
        New KeyboardKey(57, True, "z", "Z", "Z", "z"),
        New KeyboardKey(58, True, "x", "X", "X", "x"),
        New KeyboardKey(59, True, "c", "C", "C", "c"),
        New KeyboardKey(60, True, "v", "V", "V", "v"),
        New KeyboardKey(61, True, "b", "B", "B", "b"),
        New KeyboardKey(62, True, "n", "N", "N", "n"),
        New KeyboardKey(63, True, "m", "M", "M", "m"),
        New KeyboardKey(64, True, ",", "<"),
        New KeyboardKey(65, True, ".", ">"),
        New KeyboardKey(66, True, "/", "?"),
        New KeyboardKey(67, False, "SHIFT"),
        New KeyboardKey(68, False, "ctrl"),
        New KeyboardKey(69, False, ""),
        New KeyboardKey(70, False, "alt"),
        New KeyboardKey(71, True, " "),
        New KeyboardKey(72, False, "alt"),
        New KeyboardKey(73, False, ""),
        New KeyboardKey(74, False, ""),
        New KeyboardKey(75, False, "ctrl"),
        New KeyboardKey(76, False, "Num Lock"),
        New KeyboardKey(77, True, "/"),
        New KeyboardKey(78, True, "*"),
        New KeyboardKey(79, True, "-"),
        New KeyboardKey(80, True, "7"),
        New KeyboardKey(81, True, "8"),
        New KeyboardKey(82, True, "9"),
        New KeyboardKey(83, True, "+"),
        New KeyboardKey(84, True, "4"),
        New KeyboardKey(85, True, "5"),
        New KeyboardKey(86, True, "6"),
        New KeyboardKey(87, True, "1"),
        New KeyboardKey(88, True, "2"),
        New KeyboardKey(89, True, "3"),
        New KeyboardKey(90, False, "ENT"),
        New KeyboardKey(91, True, "0"),
        New KeyboardKey(92, True, ".")
    }

    ''' <summary>
    ''' strPrompt and strValue are only assigned to the label and the text box. This must come after
    ''' InitializeComponent, which creates those controls.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String, ByVal strValue As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.lblPrompt.Text = strPrompt
        Me.txtText.Text = strValue

    End Sub
End Class
