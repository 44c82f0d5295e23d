''' <summary>
''' Records which kind of damage caused a failure, then opens the transfer-comment dialog modally
''' and passes its outcome back as this form's DialogResult. Each damage button stores a fixed mode
''' string in the shared g_strModeOfFailure before that dialog opens.
''' </summary>
Public Class frmTabletModeOfFailure
    Private m_form As System.Windows.Forms.Form

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Back returns Retry rather than Cancel, so the caller gets a result distinct from
        ' cancelling.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub frmTabletModeOfFailure_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes this modal form, so any comment-dialog result other than Cancel
    ''' or Yes leaves it open for another choice.
    ''' </summary>
    Private Sub DoModeOfFailure(ByVal strMode As String)
        g_strModeOfFailure = strMode
        m_form = New frmTabletTransferComment()
        Dim dlgResult As DialogResult = m_form.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its result has been read.
        m_form.Dispose()

        If (dlgResult = Windows.Forms.DialogResult.Cancel) Then
            g_strTransferCondition = ""
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ElseIf (dlgResult = Windows.Forms.DialogResult.Yes) Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        End If
    End Sub

    Private Sub btnCoatingDamage_Click(sender As Object, e As EventArgs) Handles btnCoatingDamage.Click
        DoModeOfFailure("Coating Damage")
    End Sub

    Private Sub btnStructureDamage_Click(sender As Object, e As EventArgs) Handles btnStructureDamage.Click
        DoModeOfFailure("Structural Damage")
    End Sub

    Private Sub btnOtherDamage_Click(sender As Object, e As EventArgs) Handles btnOtherDamage.Click
        DoModeOfFailure("Other Damage")
    End Sub
End Class
