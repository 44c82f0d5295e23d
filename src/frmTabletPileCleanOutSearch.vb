''' <summary>
''' Shows a list of driven piles in the left panel and runs commands on the selected pile from the
''' explorer bar. New Record opens the clean-out form, View History opens the history dialog, and
''' Close cancels the form. Before opening the clean-out form, DoCleanOut checks that the pile is
''' driven and listed in the pile schedule, then works out a specified length to pass to it. The
''' list control is built in Load, and both pile commands read its PileNumber, so Load must run
''' before any item click.
''' </summary>
Public Class frmTabletPileCleanOutSearch
    Private m_frm As Form
    Private m_frmPileDrivenList As ucTabletDrivenList
    Private m_decSpecifiedLength As Decimal
    Private m_decDepthToSoilPlug As Decimal
    Private m_strPileNo As String


    Private Sub frmTabletPileCleanOutSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUserName.Text = g_strLogonShortName
        ' Every later command reads the selected pile from this control.
        m_frmPileDrivenList = New ucTabletDrivenList
        m_frmPileDrivenList.Dock = DockStyle.Fill

        SplitContainer1.Panel1.Controls.Add(m_frmPileDrivenList)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "New Record"
                    ' x is never assigned, so DoCleanOut receives Guid's default value.
                    Dim x As Guid
                    DoCleanOut(x)

                Case "View History"
                    Dim strPileNumber As String
                    strPileNumber = m_frmPileDrivenList.PileNumber
                    ' An empty PileNumber means no pile is selected, so the history dialog is not
                    ' opened.
                    If strPileNumber.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please select a Pile record:")
                        Exit Sub
                    End If
                    m_frm = New frmTabletPileCleanOutHis(strPileNumber)
                    m_frm.ShowDialog()

                Case "Close"
                    ' Setting DialogResult closes the form when it is shown modally.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            ' An exception from any command, including a failed Guid parse in DoCleanOut, ends up
            ' here as a message.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub DoCleanOut(ByVal guidID As Guid)
        ' New Guid throws if g_strCurrentLocationID does not parse as a Guid.
        Dim guidLocationID As New Guid(g_strCurrentLocationID)
        m_strPileNo = m_frmPileDrivenList.PileNumber

        If m_strPileNo.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please select a Pile record.")
            Exit Sub
        End If

        Dim dt As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(guidLocationID, m_strPileNo)

        ' A missing installation row and a row whose IsCompleted is false both give the same "not
        ' driven" message.
        If dt.Rows.Count > 0 Then
            Dim IsDriven As Boolean = dt.Rows(0)("IsCompleted")
            If IsDriven = True Then
                Dim decPileCutOffLevel, decPilingPlatformLevel As Decimal
                Dim decTensionPlugLength As Decimal

                ' if this pile driven already, specified length will be Pile Cut-off level - Tension Plug length - (Piling Platform level - Soil graph seabed level):
                m_decDepthToSoilPlug = dt.Rows(0)("DepthToTopOfSoil")

                Dim params(0) As SqlClient.SqlParameter
                params(0) = New SqlClient.SqlParameter("@PileNumber", m_strPileNo)
                Dim dtPileSchedule As DataTable = clsDBPileSchedule.GetDataTable(params)
                ' Only the first schedule row for the pile number is used.
                If dtPileSchedule.Rows.Count > 0 Then
                    Dim dr As DataRow = dtPileSchedule.Rows(0)
                    decPileCutOffLevel = clsGeneralMethods.FormatDecimal(dr("PileCutOffLevel"))
                    decTensionPlugLength = clsGeneralMethods.FormatDecimal(dr("TensionPlugLength"))
                    decPilingPlatformLevel = clsGeneralMethods.FormatDecimal(dr("PilingPlatformLevel"))

                    ' For example, cut-off 10, plug 2, platform 5 and depth 3 give 10 - 2 - (5 -
                    ' 3) = 6.
                    m_decSpecifiedLength = decPileCutOffLevel - decTensionPlugLength - _
                                                            (decPilingPlatformLevel - m_decDepthToSoilPlug)
                    m_frm = New frmTabletPileCleanout(guidID, m_strPileNo, m_decSpecifiedLength, m_decDepthToSoilPlug)
                    m_frm.ShowDialog()
                    dr = Nothing
                Else
                    clsGeneralMethods.ShowMsg("There is no record of this Pile in the Pile Schedule")
                End If
            Else
                clsGeneralMethods.ShowMsg("This pile has not been driven.")
            End If
        Else
            clsGeneralMethods.ShowMsg("This pile has not been driven.")
        End If

    End Sub
End Class
