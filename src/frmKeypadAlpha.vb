Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first argument of each entry always equals the entry's position in the array, running 0
    ''' to 92 without gaps. Anything that uses that number as an array index depends on this, so a
    ''' new key must go at the end, or every later number must shift along with it. The second
    ''' argument is True for every key whose label is text to type, including the space at 71 and
    ''' the number pad digits. It is False for named keys such as Esc, F1 to F12, Caps, SHIFT, ctrl,
    ''' alt and Enter. Letters pass four strings in the order lower, upper, upper, lower, for
    ''' example "q", "Q", "Q", "q". Keep that order when adding a letter. Digit and symbol keys pass
    ''' two strings, the unshifted mark and then the shifted mark, for example "1" then "!". Number
    ''' pad keys pass a single string, so they have no shifted form. SHIFT, ctrl and alt each appear
    ''' twice, and those entries differ only by index. Key 54 uses Chr(34) because a double quote
    ''' inside a Visual Basic string literal would need to be doubled.
    ''' </summary>
    Private m_akkKeys() As KeyboardKey = New KeyboardKey() {New KeyboardKey(0, False, "Esc"), _
                                       New KeyboardKey(1, False, "F1"), _
                                       New KeyboardKey(2, False, "F2"), _
                                       New KeyboardKey(3, False, "F3"), _
                                       New KeyboardKey(4, False, "F4"), _
                                       New KeyboardKey(5, False, "F5"), _
                                       New KeyboardKey(6, False, "F6"), _
                                       New KeyboardKey(7, False, "F7"), _
                                       New KeyboardKey(8, False, "F8"), _
                                       New KeyboardKey(9, False, "F9"), _
                                       New KeyboardKey(10, False, "F10"), _
                                       New KeyboardKey(11, False, "F11"), _
                                       New KeyboardKey(12, False, "F12"), _
                                       New KeyboardKey(13, False, "Prt Sc"), _
                                       New KeyboardKey(14, False, "Del"), _
                                       New KeyboardKey(15, True, "`", "~"), _
                                       New KeyboardKey(16, True, "1", "!"), _
                                       New KeyboardKey(17, True, "2", "@"), _
                                       New KeyboardKey(18, True, "3", "#"), _
                                       New KeyboardKey(19, True, "4", "$"), _
                                       New KeyboardKey(20, True, "5", "%"), _
                                       New KeyboardKey(21, True, "6", "^"), _
                                       New KeyboardKey(22, True, "7", "&"), _
                                       New KeyboardKey(23, True, "8", "*"), _
                                       New KeyboardKey(24, True, "9", "("), _
                                       New KeyboardKey(25, True, "0", ")"), _
                                       New KeyboardKey(26, True, "-", "_"), _
                                       New KeyboardKey(27, True, "=", "+"), _
                                       New KeyboardKey(28, False, "←"), _
                                       New KeyboardKey(29, False, "⇥"), _
                                       New KeyboardKey(30, True, "q", "Q", "Q", "q"), _
                                       New KeyboardKey(31, True, "w", "W", "W", "w"), _
                                       New KeyboardKey(32, True, "e", "E", "E", "e"), _
                                       New KeyboardKey(33, True, "r", "R", "R", "r"), _
                                       New KeyboardKey(34, True, "t", "T", "T", "t"), _
                                       New KeyboardKey(35, True, "y", "Y", "Y", "y"), _
                                       New KeyboardKey(36, True, "u", "U", "U", "u"), _
                                       New KeyboardKey(37, True, "i", "I", "I", "i"), _
                                       New KeyboardKey(38, True, "o", "O", "O", "o"), _
                                       New KeyboardKey(39, True, "p", "P", "P", "p"), _
                                       New KeyboardKey(40, True, "[", "{"), _
                                       New KeyboardKey(41, True, "]", "}"), _
                                       New KeyboardKey(42, True, "\", "|"), _
                                       New KeyboardKey(43, False, "Caps"), _
                                       New KeyboardKey(44, True, "a", "A", "A", "a"), _
                                       New KeyboardKey(45, True, "s", "S", "S", "s"), _
                                       New KeyboardKey(46, True, "d", "D", "D", "d"), _
                                       New KeyboardKey(47, True, "f", "F", "F", "f"), _
                                       New KeyboardKey(48, True, "g", "G", "G", "g"), _
                                       New KeyboardKey(49, True, "h", "H", "H", "h"), _
                                       New KeyboardKey(50, True, "j", "J", "J", "j"), _
                                       New KeyboardKey(51, True, "k", "K", "K", "k"), _
                                       New KeyboardKey(52, True, "l", "L", "L", "l"), _
                                       New KeyboardKey(53, True, ";", ":"), _
                                       New KeyboardKey(54, True, "'", Chr(34)), _
                                       New KeyboardKey(55, False, "↩ Enter"), _
                                       New KeyboardKey(56, False, "SHIFT"), _
                                       New KeyboardKey(57, True, "z", "Z", "Z", "z"), _
                                       New KeyboardKey(58, True, "x", "X", "X", "x"), _
                                       New KeyboardKey(59, True, "c", "C", "C", "c"), _
                                       New KeyboardKey(60, True, "v", "V", "V", "v"), _
                                       New KeyboardKey(61, True, "b", "B", "B", "b"), _
                                       New KeyboardKey(62, True, "n", "N", "N", "n"), _
                                       New KeyboardKey(63, True, "m", "M", "M", "m"), _
                                       New KeyboardKey(64, True, ",", "<"), _
                                       New KeyboardKey(65, True, ".", ">"), _
                                       New KeyboardKey(66, True, "/", "?"), _
                                       New KeyboardKey(67, False, "SHIFT"), _
                                       New KeyboardKey(68, False, "ctrl"), _
                                       New KeyboardKey(69, False, ""), _
                                       New KeyboardKey(70, False, "alt"), _
                                       New KeyboardKey(71, True, " "), _
                                       New KeyboardKey(72, False, "alt"), _
                                       New KeyboardKey(73, False, ""), _
                                       New KeyboardKey(74, False, ""), _
                                       New KeyboardKey(75, False, "ctrl"), _
                                       New KeyboardKey(76, False, "Num Lock"), _
                                       New KeyboardKey(77, True, "/"), _
                                       New KeyboardKey(78, True, "*"), _
                                       New KeyboardKey(79, True, "-"), _
                                       New KeyboardKey(80, True, "7"), _
                                       New KeyboardKey(81, True, "8"), _
                                       New KeyboardKey(82, True, "9"), _
                                       New KeyboardKey(83, True, "+"), _
                                       New KeyboardKey(84, True, "4"), _
                                       New KeyboardKey(85, True, "5"), _
                                       New KeyboardKey(86, True, "6"), _
                                       New KeyboardKey(87, True, "1"), _
                                       New KeyboardKey(88, True, "2"), _
                                       New KeyboardKey(89, True, "3"), _
                                       New KeyboardKey(90, False, "ENT"), _
                                       New KeyboardKey(91, True, "0"), _
                                       New KeyboardKey(92, True, ".")}

    ''' <summary>
    ''' Visual Basic runs field initializers before the rest of the constructor body. The key table
    ''' is therefore already built when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
