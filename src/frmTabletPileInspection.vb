Imports System.Data.SqlClient
''' <summary>
''' START NEW PILE for the pitched-section version: a scheduled pile and its 1st section are
''' recorded, then the driving check list opens. A pile that already has a record is re-opened from
''' its history instead.
''' </summary>
Public Class frmTabletPileInspection
    ''' <summary>
    ''' Holds whichever dialog the Next Page handler has open, either the history re-open form or
    ''' the driving check list. Each one is disposed as soon as its ShowDialog returns.
    ''' </summary>
    Private m_form As Form
    ''' <summary>
    ''' Set only when a pile is picked from the list in txtPileNo_Click. If no pile is picked, the
    ''' insert gets the empty string.
    ''' </summary>
    Private m_strPileArea As String = ""

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' The pile number is checked, and then looked up, before the section fields are looked
            ' at. A pile that already has a record goes to its history even while the section
            ' fields are blank.
            Select Case e.Item.Key
                Case "Next Page"
                    Dim strPileNo As String = Me.txtPileNo.Text.Trim
                    Dim strSectionNo As String = Me.txtSectionNo.Text.Trim
                    Dim strSectionLength As String = Me.txtSectionLength.Text.Trim

                    If strPileNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Pile #.")
                        Me.txtPileNo.Focus()
                        Exit Select
                    End If

                    ' Any row for the current location and this pile number means nothing new is
                    ' inserted. If g_strCurrentLocationID is not a GUID, New Guid throws and the
                    ' outer Catch shows the message.
                    If clsDBPileInstallationRecord.GetPileInstallationRecord(New Guid(g_strCurrentLocationID), strPileNo).Rows.Count > 0 Then
                        m_form = New frmTabletReOpenPileHis(strPileNo)
                        m_form.ShowDialog()
                        m_form.Dispose()
                        Exit Select
                    End If

                    If strSectionNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please enter Section #")
                        Me.txtSectionNo.Focus()
                        Exit Select
                    End If

                    If strSectionLength.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please enter Section Length")
                        Me.txtSectionLength.Focus()
                        Exit Select
                    End If

                    Try
                        ' The parsed value is discarded; the trimmed text is what gets stored.
                        ' Text formatted by the keypad as N3 passes this check, for example
                        ' "1,234.500", because the default number style allows thousands
                        ' separators.
                        Decimal.Parse(strSectionLength)
                    Catch ex As Exception
                        clsGeneralMethods.ShowMsg("Invalid number for Section Length.")
                        Me.txtSectionLength.Focus()
                        Exit Select
                    End Try

                    ' The returned ID of the new installation record is what ties the driving
                    ' check list to this record.
                    Dim guidInstallID As Guid = clsDBPileInstallationRecord.InsertPreDataStadiumRail(New Guid(g_strCurrentLocationID), "", strPileNo, True, Now(), "", _
                                                                                                     strSectionNo, strSectionLength, Me.dtpSectionCastDate.Value, m_strPileArea, True)
                    clsGeneralMethods.SetDataMofified(True)

                    ' The pre-drill flag comes from the pile number alone.
                    m_form = New frmTabletDrivingCheckList("", strPileNo, guidInstallID, clsGeneralMethods.GetPredrillRequired(strPileNo), "", "", False)
                    ' Only OK from the check list closes this form. On any other result the record
                    ' inserted above remains. Pressing Next Page again finds that record at the
                    ' lookup and opens the history instead of inserting a second one.
                    If m_form.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    End If
                    m_form.Dispose()

                Case "Close"
                    ' Setting DialogResult on a form shown modally closes it.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletPileInspection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        Me.lblUserName.Text = g_strLogonShortName
    End Sub

    Private Sub txtPileNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtPileNo.Click
        Using form As New frmTabletPileList
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPileNo.Text = form.PileNumber
                m_strPileArea = form.PileArea
            End If
        End Using
    End Sub

    Private Sub txtSectionNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtSectionNo.Click
        Using objKeyPad As New frmKeypadNumeric("Enter Section #:", Me.txtSectionNo.Text, False)
            If objKeyPad.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtSectionNo.Text = objKeyPad.Value
            End If
        End Using
    End Sub

    Private Sub txtSectionLength_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtSectionLength.Click
        Using objKeyPad As New frmKeypadNumeric("Enter Section Length:", Me.txtSectionLength.Text)
            If objKeyPad.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The keypad value is shown with three decimals, so 12.5 becomes "12.500".
                Me.txtSectionLength.Text = objKeyPad.Value.ToString("N3")
            End If
        End Using
    End Sub
End Class
