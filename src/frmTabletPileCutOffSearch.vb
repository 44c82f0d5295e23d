' Lets the user pick a driven pile and open either a cut-off entry dialog or a cut-off history
' dialog for it. Load puts a pile list control into pBody, and the click handler later reads the
' selected pile number from that control, so the handler relies on Load having run first. For a
' new record, the handler checks that the pile's installation record is completed, works out the
' expected off-cut length, and reads the cut-off levels from the pile schedule. It then passes
' these values into the entry dialog, and any exception is shown as a message instead of being
' raised.
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Data.SqlClient

Public Class frmTabletPileCutOffSearch

    Private m_formParent As Form = Nothing
    Private m_frm As Form
    Private m_frmPileDrivenList As ucTabletDrivenList
    Private m_strPileNo As String = ""
    Private m_strCutOffLevelAboveSite As String
    Private m_strCutOffLevelAbovePlatform As String
    Private m_strExpectedLengthOffCut As String

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Dim strItem As String = e.Item.Key

            ' Item keys are matched exactly, so a key with different text or case does nothing.
            If strItem = "New Record" Then
                Dim strLocationID As Guid = New Guid(g_strCurrentLocationID)
                m_strPileNo = m_frmPileDrivenList.PileNumber


                If m_strPileNo.Length = 0 Then
                    clsGeneralMethods.ShowMsg("Please select a Pile record.")
                    Exit Sub
                End If

                Dim tbPileInstallationRecord As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(strLocationID, m_strPileNo)

                ' No installation row means the pile was never driven, while a row with
                ' IsCompleted false means driving is still in progress.
                If tbPileInstallationRecord.Rows.Count > 0 Then
                    Dim boolIsCompleted As Boolean = CBool(tbPileInstallationRecord.Rows(0).Item("IsCompleted"))
                    If boolIsCompleted = True Then

                        Try
                            ' Off-cut is pipe length minus driven length, so 12.5 and 10.2 give
                            ' "2.3". A null or non-numeric value makes CDec throw, the field is
                            ' set to an empty string, and the dialog still opens.
                            Dim decPipeLength As Decimal = CDec(tbPileInstallationRecord.Rows(0).Item("PipeLength"))
                            Dim decDrivenLength As Decimal = CDec(tbPileInstallationRecord.Rows(0).Item("DrivenLength"))
                            m_strExpectedLengthOffCut = (decPipeLength - decDrivenLength).ToString
                        Catch ex As Exception
                            m_strExpectedLengthOffCut = ""
                        End Try

                        Dim Items(0) As SqlParameter
                        Items(0) = New SqlParameter("@PileNumber", m_strPileNo)

                        Dim tbPileSchedule As DataTable = clsDBPileSchedule.GetDataTable(Items)

                        ' Appending "" turns a DBNull level into an empty string before CStr. If
                        ' the schedule has no rows, Rows(0) throws and the outer Catch shows the
                        ' message.
                        m_strCutOffLevelAboveSite = CStr(tbPileSchedule.Rows(0).Item("PileCutOffLevel") & "")
                        m_strCutOffLevelAbovePlatform = CStr(tbPileSchedule.Rows(0).Item("CutOffLevelAbovePlatform") & "")

                        Dim strPileCutOffID As Guid

                        m_frm = New frmTabletPileCutOff(strPileCutOffID, m_strPileNo, m_strCutOffLevelAboveSite, m_strCutOffLevelAbovePlatform, m_strExpectedLengthOffCut)

                        m_frm.ShowDialog()
                        ' ShowDialog does not dispose the form, so each dialog is disposed after
                        ' it closes.
                        m_frm.Dispose()

                    Else
                        clsGeneralMethods.ShowMsg("This pile has not been finished driving.")
                    End If
                Else
                    clsGeneralMethods.ShowMsg("This pile has not been driven.")
                End If


            ElseIf strItem = "View History" Then
                Dim strPileNumber As String = m_frmPileDrivenList.PileNumber
                If strPileNumber.Length = 0 Then
                    clsGeneralMethods.ShowMsg("Please select a Pile record:")
                    Exit Sub
                End If
                m_frm = New frmTabletPileCutOffHis(strPileNumber)
                m_frm.ShowDialog()
                m_frm.Dispose()

            ElseIf strItem = "Close" Then
                ' On a modal form, setting DialogResult closes it and returns Cancel to the
                ' caller.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletPileCutOffSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_frmPileDrivenList = New ucTabletDrivenList
        m_frmPileDrivenList.Dock = DockStyle.Fill
        pBody.Controls.Add(m_frmPileDrivenList)
        lblUserName.Text = g_strLogonShortName
    End Sub

End Class
