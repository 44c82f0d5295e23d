''' <summary>
''' Main menu in PC mode. The explorer bar's group and item keys are the zMenuPCConfig menu names
''' without their leading "m"; the menu configuration shows or hides them (Configuration, which
''' has no row, is always shown). An item opens its screen inside this form, in place of the one
''' open before.
''' </summary>
Public Class frmMenuMain

    ''' <summary>
    ''' The screen now shown in panMain. It is Nothing until the first panel item is clicked, and
    ''' ShowForm replaces and disposes it.
    ''' </summary>
    Private m_frm As Form

    Private Sub frmMenuMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title includes the logged-on full name, which the login form stores in the g_
        ' globals. Login must therefore have run before this form loads.
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion & "    " & g_strLogonFullName
        LoadDPSMenu()
    End Sub

    Private Sub LoadDPSMenu()
        ' Loads the menu rows for the configured menu ID into g_DPSMenuPCConfig, which
        ' ShowHideMenu reads.
        Dim prmMenuConfigID As SqlClient.SqlParameter = New SqlClient.SqlParameter("@MenuConfigID", g_DPSConfiguration.MenuConfigID)
        g_DPSMenuPCConfig = clsDBzMenuPCConfig.GetDataTable(New SqlClient.SqlParameter() {prmMenuConfigID})
        ' Application.Exit returns to this method, so ShowHideMenu still runs. With no rows, every
        ' group and item keeps its designer visibility.
        If g_DPSMenuPCConfig.Rows.Count = 0 Then
            MessageBox.Show("There is no menu configuration for DPS version ID " & g_AppSettings.DPSVersionID.ToString & " - Menu ID " & g_DPSConfiguration.MenuConfigID.ToString & vbNewLine & "Please correct it. Application is going to shutdown.", "Error")
            Application.Exit()
        End If

        ShowHideMenu()
    End Sub

    Private Sub ShowHideMenu()
        ' A group or item whose "m" + key row is missing keeps its current visibility.
        For Each grp As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup In UltraExplorerBar1.Groups
            ' Groups and their items are set separately. A hidden group hides its items even when
            ' their own rows are active.
            grp.Visible = IsMenuActive(grp.Key, grp.Visible)
            For Each itm As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem In grp.Items
                itm.Visible = IsMenuActive(itm.Key, itm.Visible)
            Next
        Next
    End Sub

    Private Function IsMenuActive(ByVal strKey As String, ByVal blnDefault As Boolean) As Boolean
        ' For example, the key "PileTesting" matches the row whose MenuName is "mPileTesting".
        ' When several rows match, only the first is used.
        Dim adrMenu() As DataRow = g_DPSMenuPCConfig.Select("MenuName = 'm" & strKey & "'")
        If adrMenu.Length = 0 OrElse IsDBNull(adrMenu(0)("IsActive")) Then Return blnDefault
        Return CBool(adrMenu(0)("IsActive"))
    End Function

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' A key not listed here, such as a group or an item with no screen, does nothing.
            Select Case e.Item.Key
                Case "FromMobileDevice" : ShowForm(New frmSyncDataMobileDevice(Me))
                ' This screen opens as a modal dialog, not in the panel, so m_frm and the screen
                ' in the panel stay as they were.
                Case "ToHeadquarters"
                    Using frm As New frmTabletSyncData
                        frm.ShowDialog()
                    End Using
                Case "Manufactory" : ShowForm(New frmPipeView(Me))
                Case "ManufactoryRecordBook" : ShowForm(New frmManufactoryRecordBook(Me))
                Case "PipeTransferIn" : ShowForm(New frmPipeTransferIn(Me))
                Case "PipeTransferOut" : ShowForm(New frmPipeTransferOut(Me))
                Case "PrintPipeLabel" : ShowForm(New frmPipePrintLabel(Me))
                Case "PileSchedule" : ShowForm(New frmPileScheduleView(Me))
                Case "iPiler" : ShowForm(New frmIPilerSearch(Me))
                Case "PileInstallationRecord" : ShowForm(New frmPileInsRecordSearch(Me))
                Case "PileExtension" : ShowForm(New frmPileExtensionSearch(Me))
                Case "PileSpliceRecord" : ShowForm(New frmPileSpliceRecordSearch(Me))
                Case "PileCutOff" : ShowForm(New frmPileCutOffSearch(Me))
                Case "PileCleanOut" : ShowForm(New frmPileCleanOutSearch(Me))
                Case "PileTesting" : ShowForm(New frmPileTestingSearch(Me))
                Case "ProductionReport" : ShowForm(New frmProductionReport(Me))
                Case "InvoiceReport" : ShowForm(New frmInvoiceReport(Me))
                Case "PileAreaSummaryReport" : ShowForm(New frmPileAreaSummary(Me))
                Case "DailyProductionSummary" : ShowForm(New frmDailyProductionReport(Me))
                Case "DailyPilingIssueSummary" : ShowForm(New frmDailyPilingIssue(Me))
                Case "TurnoverSummaryReport" : ShowForm(New frmTurnoverSummaryReport(Me))
                Case "User" : ShowForm(New frmUserView(Me))
                Case "LocationArea" : ShowForm(New frmLocationView(Me))
                Case "WelderList" : ShowForm(New frmWelderListSearch(Me))
                Case "WeldBatchList" : ShowForm(New frmWeldBatchListSearch(Me))
                Case "WeldProcedureList" : ShowForm(New frmWeldProcedureListSearch(Me))
                Case "ModeOfFailure" : ShowForm(New frmModeOfFailureView(Me))
                Case "PipeTracking" : ShowForm(New frmPipeTrackingView(Me))
                Case "IncorrectTransfer" : ShowForm(New frmIncorrectTransfer(Me))
                Case "DiscrepancyReport" : ShowForm(New frmDiscrypancyReport(Me))
                Case "GeneralSetting" : ShowForm(New frmGeneralSetting(Me))
            End Select
        Catch ex As Exception
            MessageBox.Show("frmMenuMain (UltraExplorerBar1_ItemClick) - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the screen shown so far (its FormClosing runs) and shows frm filling the right-hand
    ''' panel.
    ''' </summary>
    Private Sub ShowForm(ByVal frm As Form)
        ' The old screen is closed and disposed before the new one is added. Disposing a control
        ' also removes it from panMain.Controls, so the panel holds only one screen at a time.
        If m_frm IsNot Nothing Then
            m_frm.Close()
            m_frm.Dispose()
        End If
        m_frm = frm
        ' A Form must stop being top-level before it can be added to another control's Controls.
        ' Without this, Controls.Add throws.
        m_frm.TopLevel = False
        m_frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        m_frm.Dock = DockStyle.Fill
        panMain.Controls.Add(m_frm)
        m_frm.Show()
    End Sub

End Class
