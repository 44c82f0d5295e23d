''' <summary>
''' Lets the logged-on user change their password on a touch screen. Tapping any of the three text
''' boxes opens a keypad dialog that starts with that box's text, and the box takes the keypad's
''' value only when the dialog returns OK. The change button checks the trimmed entries in a fixed
''' order, stops at the first failure with a message and selects the box concerned, then asks for
''' confirmation. The new password goes to clsDBUsers.Update for g_guidUserLogonID and is also
''' copied into g_strUserPassword.
''' </summary>
Public Class frmTabletUserChangePass

    Private Sub btnChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePass.Click
        ' Leading and trailing spaces typed on the keypad never count toward any check or the
        ' stored password.
        Dim CurrentPass As String = txtCurrentPass.Text.Trim()
        Dim NewPass As String = txtNewPass.Text.Trim()
        Dim ReTypePass As String = txtReTypeNewPass.Text.Trim()

        If CurrentPass.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please Enter Current Password.")
            txtCurrentPass.SelectAll()
            Exit Sub
        End If

        ' The entry is compared with the session's g_strUserPassword, not read back from the
        ' database.
        If CurrentPass <> g_strUserPassword Then
            clsGeneralMethods.ShowMsg("Invalid Current Password. Re-Enter it please.")
            txtCurrentPass.SelectAll()
            Exit Sub
        End If

        If NewPass.Length = 0 Then
            clsGeneralMethods.ShowMsg("Pelase Enter New Password.")
            txtNewPass.SelectAll()
            Exit Sub
        End If

        ' Length counts characters after trimming: "abcd" (4) is rejected and "abcde" (5) passes.
        If NewPass.Length < 5 Then
            clsGeneralMethods.ShowMsg("New Password is at least 4 digit. Please re-enter it.")
            txtNewPass.SelectAll()
            Exit Sub
        End If

        ' The comparison is exact and case-sensitive, and on a mismatch the new-password box is
        ' selected, not the confirmation box.
        If NewPass <> ReTypePass Then
            clsGeneralMethods.ShowMsg("New Password and Confirm Password do not match.")
            txtNewPass.SelectAll()
            Exit Sub
        End If

        ' Answering No leaves every field as typed and the password unchanged.
        If clsGeneralMethods.ShowMsg("Are you sure you want to change it?", "Confirm...", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If


        clsDBUsers.Update(g_guidUserLogonID, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@Password", NewPass)})
        ' This keeps the session copy matching the database, so a second change on this form is
        ' checked against the new password.
        g_strUserPassword = NewPass

        clsGeneralMethods.ShowMsg("Changed Successfully!")

        Me.Close()
    End Sub

    Private Sub txtCurrentPass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentPass.Click
        Dim txtChangePassWord As TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Using disposes the keypad after each tap, and Cancel keeps the old text.
        Using key As New frmKeypadAlpha("Enter Current Password:")
            key.Value = txtChangePassWord.Text

            If key.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtChangePassWord.Text = key.Value
            End If
        End Using
    End Sub

    Private Sub txtNewPass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewPass.Click
        Dim txtChangeNewPass As TextBox = CType(sender, System.Windows.Forms.TextBox)
        Using key As New frmKeypadAlpha("Enter New Password:")
            key.Value = txtChangeNewPass.Text

            If key.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtChangeNewPass.Text = key.Value
            End If
        End Using
    End Sub

    Private Sub txtReTypeNewPass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReTypeNewPass.Click
        Dim txtChangeReTypeNewPass As TextBox = CType(sender, System.Windows.Forms.TextBox)
        Using key As New frmKeypadAlpha("Re-Type New Password:")
            key.Value = txtChangeReTypeNewPass.Text

            If key.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtChangeReTypeNewPass.Text = key.Value
            End If
        End Using
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strKey As String = e.Item.Key

        ' Only the "Close" item key is handled, and any other item does nothing.
        Select Case strKey
            Case "Close"
                Me.Close()
        End Select
    End Sub
End Class
