''' <summary>
''' Collects a transfer comment: tapping the text box opens an alphabetic keypad to edit it, Save
''' stores the trimmed text in the shared g_strTransferComment and closes with Yes, while Back and
''' Cancel close with Retry or Cancel without storing anything.
''' </summary>
Public Class frmTabletTransferComment

    Private m_form As System.Windows.Forms.Form

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Retry lets the code that shows this dialog tell Back apart from Cancel.
        DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Trim turns an all-whitespace comment into an empty string.
        g_strTransferComment = txtComment.Text.Trim

        Me.DialogResult = Windows.Forms.DialogResult.Yes

    End Sub

    Private Sub frmTabletTransferComment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtComment.Focus()
    End Sub

    Private Sub txtComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.Click

        Using keypad As New frmKeypadAlpha("Enter Comments:")

            ' The keypad starts from the current text, and only an OK result replaces it.
            keypad.Value = txtComment.Text

            If keypad.ShowDialog = Windows.Forms.DialogResult.OK Then

                txtComment.Text = keypad.Value

            End If

        End Using

    End Sub
End Class
