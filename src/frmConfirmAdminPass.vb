''' <summary>
''' Asks for the administrator password before an administrator action. Yes means it was given;
''' No (wrong password) or Cancel means refused.
''' </summary>
Public Class frmConfirmAdminPass

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text = g_constADMINPASS Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        Else
            clsGeneralMethods.ShowMsg("Invalid Password.")
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

End Class
