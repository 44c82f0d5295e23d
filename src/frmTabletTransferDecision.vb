''' <summary>
''' Dialog that records a tablet's transfer condition in the shared g_strTransferCondition as
''' "Good", "Damaged" or empty, closing itself once the choice is final.
''' </summary>
Public Class frmTabletTransferDecision

    Private m_form As Form

    Private Sub btnDamaged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDamaged.Click

        ' Set before asking the failure mode; cleared to empty if that dialog is cancelled.
        g_strTransferCondition = "Damaged"

        m_form = New frmTabletModeOfFailure

        Dim enuResults As DialogResult = m_form.ShowDialog
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its result has been read.
        m_form.Dispose()

        ' Any result other than Cancel or Yes keeps this form open with the condition still
        ' "Damaged".
        If enuResults = Windows.Forms.DialogResult.Cancel Then

            g_strTransferCondition = ""

            Me.Close()

        ElseIf enuResults = Windows.Forms.DialogResult.Yes Then

            Me.Close()

        End If

    End Sub

    Private Sub btnGood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGood.Click

        g_strTransferCondition = "Good"

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Empty means no condition was chosen.
        g_strTransferCondition = ""

        Me.Close()

    End Sub
End Class
