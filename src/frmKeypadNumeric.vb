''' <summary>
''' On-screen number pad, the numeric sibling of frmKeypadAlpha. OK returns DialogResult.OK and the
''' caller reads Value; Cancel returns DialogResult.Cancel.
''' </summary>
Public Class frmKeypadNumeric

    Public Sub New(ByVal strPrompt As String, ByVal strValue As String)
        Me.New(strPrompt, strValue, True)
    End Sub

    ''' <summary>
    ''' blnAllowDecimal False disables the decimal point key, for whole numbers.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String, ByVal strValue As String, ByVal blnAllowDecimal As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        lblPrompt.Text = strPrompt
        txtText.Text = strValue
        ' The preset text is selected so that the first key pressed replaces it.
        txtText.SelectAll()
        butPoint.Enabled = blnAllowDecimal

    End Sub

    ''' <summary>
    ''' The number entered; blank or non-numeric text gives 0.
    ''' </summary>
    Public Property Value() As Decimal
        Get
            Dim decValue As Decimal
            Decimal.TryParse(txtText.Text.Trim, decValue)
            Return decValue
        End Get
        Set(ByVal value As Decimal)
            txtText.Text = value.ToString
            txtText.SelectAll()
        End Set
    End Property

    Private Sub butKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but0.Click, but1.Click, but2.Click, but3.Click, but4.Click, but5.Click, but6.Click, but7.Click, but8.Click, but9.Click, butPoint.Click
        Dim butKeypad As Button = sender
        ' A second decimal point is ignored unless it replaces the selected one.
        If butKeypad Is butPoint AndAlso txtText.Text.Remove(txtText.SelectionStart, txtText.SelectionLength).Contains(".") Then
            txtText.Focus()
            Exit Sub
        End If
        txtText.SelectedText = butKeypad.Text
        txtText.Focus()
    End Sub

    Private Sub butMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMinus.Click
        ' Changes the sign of the whole number.
        If txtText.Text.StartsWith("-") Then
            txtText.Text = txtText.Text.Substring(1)
        Else
            txtText.Text = "-" & txtText.Text
        End If
        txtText.SelectionStart = txtText.Text.Length
        txtText.Focus()
    End Sub

    Private Sub butBackspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBackspace.Click
        Dim intSelStart As Integer = txtText.SelectionStart
        If txtText.SelectionLength > 0 Then
            txtText.SelectedText = ""
        ElseIf intSelStart > 0 Then
            txtText.Text = txtText.Text.Remove(intSelStart - 1, 1)
            txtText.SelectionStart = intSelStart - 1
        End If
        txtText.Focus()
    End Sub

End Class
