Imports System.Data.SqlClient
''' <summary>
''' START NEW PILE for the pipe-register version: a scheduled pile is matched with the pipe to be
''' driven, then the driving check list opens. A pile that already has a record is re-opened from
''' its history instead.
''' </summary>
Public Class frmTabletMatchingPipe
    ''' <summary>
    ''' Reused for each child form this page opens, each disposed after its dialog returns.
    ''' </summary>
    Private m_form As Form

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Both values are trimmed first, so text of only spaces counts as empty.
            Dim strPileNo As String = Me.txtPileNo.Text.Trim
            Dim strPipeNo As String = Me.txtPipeNo.Text.Trim

            Select Case e.Item.Key
                Case "Next Page"
                    If strPileNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Pile #.")
                        Me.txtPileNo.Focus()
                        Exit Select
                    End If

                    ' The pile is checked before the pipe: a pile that already has a record at the
                    ' current location opens its history even when the pipe number is empty or
                    ' unknown.
                    If clsDBPileInstallationRecord.GetPileInstallationRecord(New Guid(g_strCurrentLocationID), strPileNo).Rows.Count > 0 Then
                        m_form = New frmTabletReOpenPileHis(strPileNo)
                        m_form.ShowDialog()
                        m_form.Dispose()
                        Exit Select
                    End If

                    If strPipeNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Pipe #.")
                        Me.txtPipeNo.Focus()
                        Exit Select
                    End If

                    ' The pipe must already exist in the pipe table before a record can be started
                    ' for it.
                    If clsDBPipe.GetDataTable(New SqlParameter("@PipeNumber", strPipeNo)).Rows.Count = 0 Then
                        clsGeneralMethods.ShowMsg("There is no Pipe record, please sync data to Headquarters or import pipe data.")
                        Me.txtPipeNo.Focus()
                        Exit Select
                    End If

                    ' The installation record is created before the check list opens; closing the
                    ' check list without finishing deletes it again.
                    Dim guidInstallID As Guid = clsDBPileInstallationRecord.InsertPreData(New Guid(g_strCurrentLocationID), strPipeNo, strPileNo, True, Now(), "")
                    clsGeneralMethods.SetDataMofified(True)

                    ' Rig and platform RL start empty and edit mode is off; the predrill value
                    ' from GetPredrillRequired decides whether the predrill box is enabled.
                    m_form = New frmTabletDrivingCheckList(strPipeNo, strPileNo, guidInstallID, clsGeneralMethods.GetPredrillRequired(strPileNo), "", "", False)
                    ' Only OK, returned once the drive is saved, closes this form; any other
                    ' result leaves it open for another pile.
                    If m_form.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    End If
                    m_form.Dispose()

                Case "Pipe Info"
                    If strPipeNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Pipe #.")
                        Me.txtPipeNo.Focus()
                        Exit Select
                    End If
                    ' Pipe info needs only the pipe number, not a pile.
                    m_form = New frmTabletPipeInfo(strPipeNo)
                    m_form.ShowDialog()
                    m_form.Dispose()

                Case "Close"
                    ' Setting DialogResult closes this modal form.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletMatchingPipe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        Me.lblUserName.Text = g_strLogonShortName
    End Sub

    Private Sub txtPileNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtPileNo.Click
        ' The pile number is taken from the pile list picker, and only OK replaces the current
        ' text.
        Using form As New frmTabletPileList
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPileNo.Text = form.PileNumber
            End If
        End Using
    End Sub

    Private Sub txtPipeNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtPipeNo.Click
        Using form As New frmKeypadAlpha("Enter Pipe #:")
            form.Value = Me.txtPipeNo.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPipeNo.Text = form.Value
            End If
        End Using
    End Sub
End Class
