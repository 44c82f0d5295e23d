Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    ' Data for each individual key

    Private m_akkKeys() As KeyboardKey = { _
        New KeyboardKey(KEY_ALPHA.KEY_ESC, False, "Esc"), _
        New KeyboardKey(KEY_ALPHA.KEY_F1, False, "F1"), _
        New KeyboardKey(KEY_ALPHA.KEY_F2, False, "F2"), _
        New KeyboardKey(KEY_ALPHA.KEY_F3, False, "F3"), _
        New KeyboardKey(KEY_ALPHA.KEY_F4, False, "F4"), _
        New KeyboardKey(KEY_ALPHA.KEY_F5, False, "F5"), _
        New KeyboardKey(KEY_ALPHA.KEY_F6, False, "F6"), _
        New KeyboardKey(KEY_ALPHA.KEY_F7, False, "F7"), _
        New KeyboardKey(KEY_ALPHA.KEY_F8, False, "F8"), _
        New KeyboardKey(KEY_ALPHA.KEY_F9, False, "F9"), _
        New KeyboardKey(KEY_ALPHA.KEY_F10, False, "F10"), _
        New KeyboardKey(KEY_ALPHA.KEY_F11, False, "F11"), _
        New KeyboardKey(KEY_ALPHA.KEY_F12, False, "F12"), _
        New KeyboardKey(KEY_ALPHA.KEY_PRT_SC, False, "Prt Sc"), _
        New KeyboardKey(KEY_ALPHA.KEY_DEL, False, "Del"), _
        New KeyboardKey(KEY_ALPHA.KEY_TILDE, True, "`", "~"), _
        New KeyboardKey(KEY_ALPHA.KEY_1, True, "1", "!"), _
        New KeyboardKey(KEY_ALPHA.KEY_2, True, "2", "@"), _
        New KeyboardKey(KEY_ALPHA.KEY_3, True, "3", "#"), _
        New KeyboardKey(KEY_ALPHA.KEY_4, True, "4", "$"), _
        New KeyboardKey(KEY_ALPHA.KEY_5, True, "5", "%"), _
        New KeyboardKey(KEY_ALPHA.KEY_6, True, "6", "^"), _
        New KeyboardKey(KEY_ALPHA.KEY_7, True, "7", "&"), _
        New KeyboardKey(KEY_ALPHA.KEY_8, True, "8", "*"), _
        New KeyboardKey(KEY_ALPHA.KEY_9, True, "9", "("), _
        New KeyboardKey(KEY_ALPHA.KEY_0, True, "0", ")"), _
        New KeyboardKey(KEY_ALPHA.KEY_HYPHEN, True, "-", "_"), _
        New KeyboardKey(KEY_ALPHA.KEY_EQUALS, True, "=", "+"), _
        New KeyboardKey(KEY_ALPHA.KEY_BACKSPACE, False, "←"), _
        New KeyboardKey(KEY_ALPHA.KEY_TAB, False, "⇥"), _
        New KeyboardKey(KEY_ALPHA.KEY_Q, True, "q", "Q", "Q", "q"), _
        New KeyboardKey(KEY_ALPHA.KEY_W, True, "w", "W", "W", "w"), _
        New KeyboardKey(KEY_ALPHA.KEY_E, True, "e", "E", "E", "e"), _
        New KeyboardKey(KEY_ALPHA.KEY_R, True, "r", "R", "R", "r"), _
        New KeyboardKey(KEY_ALPHA.KEY_T, True, "t", "T", "T", "t"), _
        New KeyboardKey(KEY_ALPHA.KEY_Y, True, "y", "Y", "Y", "y"), _
        New KeyboardKey(KEY_ALPHA.KEY_U, True, "u", "U", "U", "u"), _
        New KeyboardKey(KEY_ALPHA.KEY_I, True, "i", "I", "I", "i"), _
        New KeyboardKey(KEY_ALPHA.KEY_O, True, "o", "O", "O", "o"), _
        New KeyboardKey(KEY_ALPHA.KEY_P, True, "p", "P", "P", "p"), _
        New KeyboardKey(KEY_ALPHA.KEY_LSQBRACKET, True, "[", "{"), _
        New KeyboardKey(KEY_ALPHA.KEY_RSQBRACKET, True, "]", "}"), _
        New KeyboardKey(KEY_ALPHA.KEY_BACKSLASH, True, "\", "|"), _
        New KeyboardKey(KEY_ALPHA.KEY_CAPS, False, "Caps"), _
        New KeyboardKey(KEY_ALPHA.KEY_A, True, "a", "A", "A", "a"), _
        New KeyboardKey(KEY_ALPHA.KEY_S, True, "s", "S", "S", "s"), _
        New KeyboardKey(KEY_ALPHA.KEY_D, True, "d", "D", "D", "d"), _
        New KeyboardKey(KEY_ALPHA.KEY_F, True, "f", "F", "F", "f"), _
        New KeyboardKey(KEY_ALPHA.KEY_G, True, "g", "G", "G", "g"), _
        New KeyboardKey(KEY_ALPHA.KEY_H, True, "h", "H", "H", "h"), _
        New KeyboardKey(KEY_ALPHA.KEY_J, True, "j", "J", "J", "j"), _
        New KeyboardKey(KEY_ALPHA.KEY_K, True, "k", "K", "K", "k"), _
        New KeyboardKey(KEY_ALPHA.KEY_L, True, "l", "L", "L", "l"), _
        New KeyboardKey(KEY_ALPHA.KEY_SEMICOLON, True, ";", ":"), _
        New KeyboardKey(KEY_ALPHA.KEY_APOSTROPHE, True, "'", Chr(34)), _
        New KeyboardKey(KEY_ALPHA.KEY_ENTER, False, "↩ Enter"), _
        New KeyboardKey(KEY_ALPHA.KEY_LEFT_SHIFT, False, "SHIFT"), _
        New KeyboardKey(KEY_ALPHA.KEY_Z, True, "z", "Z", "Z", "z"), _
        New KeyboardKey(KEY_ALPHA.KEY_X, True, "x", "X", "X", "x"), _
        New KeyboardKey(KEY_ALPHA.KEY_C, True, "c", "C", "C", "c"), _
        New KeyboardKey(KEY_ALPHA.KEY_V, True, "v", "V", "V", "v"), _
        New KeyboardKey(KEY_ALPHA.KEY_B, True, "b", "B", "B", "b"), _
        New KeyboardKey(KEY_ALPHA.KEY_N, True, "n", "N", "N", "n"), _
        New KeyboardKey(KEY_ALPHA.KEY_M, True, "m", "M", "M", "m"), _
        New KeyboardKey(KEY_ALPHA.KEY_COMMA, True, ",", "<"), _
        New KeyboardKey(KEY_ALPHA.KEY_PERIOD, True, ".", ">"), _
        New KeyboardKey(KEY_ALPHA.KEY_FORWARDSLASH, True, "/", "?"), _
        New KeyboardKey(KEY_ALPHA.KEY_RIGHT_SHIFT, False, "SHIFT"), _
        New KeyboardKey(KEY_ALPHA.KEY_LEFT_CTRL, False, "ctrl"), _
        New KeyboardKey(KEY_ALPHA.KEY_LEFT_WINDOWS, False, ""), _
        New KeyboardKey(KEY_ALPHA.KEY_LEFT_ALT, False, "alt"), _
        New KeyboardKey(KEY_ALPHA.KEY_SPACE, True, " "), _
        New KeyboardKey(KEY_ALPHA.KEY_RIGHT_ALT, False, "alt"), _
        New KeyboardKey(KEY_ALPHA.KEY_MENU, False, ""), _
        New KeyboardKey(KEY_ALPHA.KEY_RIGHT_WINDOWS, False, ""), _
        New KeyboardKey(KEY_ALPHA.KEY_RIGHT_CTRL, False, "ctrl"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMLOCK, False, "Num Lock"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_SLASH, True, "/"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_STAR, True, "*"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_HYPHEN, True, "-"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_7, True, "7"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_8, True, "8"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_9, True, "9"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_PLUS, True, "+"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_4, True, "4"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_5, True, "5"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_6, True, "6"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_1, True, "1"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_2, True, "2"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_3, True, "3"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_ENTER, False, "ENT"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_0, True, "0"), _
        New KeyboardKey(KEY_ALPHA.KEY_NUMPAD_PERIOD, True, ".") _
    }

    '===================================
    ' Constructor
    '===================================

    Public Sub New(ByVal strPrompt As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Setup the prompt...
        lblPrompt.Text = strPrompt

    End Sub

End Class
