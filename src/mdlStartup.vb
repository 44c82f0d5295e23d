Imports System.Data.SqlClient

''' <summary>
''' Program start: the saved settings, the database connection and upgrade, the application mode on
''' the first run, the configuration of the chosen DPS version, the current location while there is
''' none, the login, then the main menu of the mode (frmTabletMenuMain on the tablet, frmMenuMain on
''' the PC).
''' </summary>
Module mdlStartup

    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Try
            ' No connection with the saved string: the user sets one (Yes) or ends the program.
            g_strConnectionString = g_AppSettings.ConnectionString
            If Not CanConnect(g_strConnectionString) Then
                Using frm As New frmDatabaseConnection
                    If frm.ShowDialog() <> DialogResult.Yes Then Exit Sub
                End Using
            End If

            DoUpgradeDatabase(g_strConnectionString, g_udDPSUpgrades)

            ' DPS version 0 ("Select") means the mode and version have not been chosen yet.
            g_ApplicationMode = g_AppSettings.AppMode
            If g_AppSettings.DPSVersionID = 0 Then
                Using frm As New frmAppMode
                    If frm.ShowDialog() <> DialogResult.Yes Then Exit Sub
                End Using
            End If
            g_ApplicationMode = g_AppSettings.AppMode

            LoadConfiguration()
            If g_DPSConfiguration Is Nothing Then
                MessageBox.Show("There is no configuration for DPS version ID " & g_AppSettings.DPSVersionID.ToString & vbNewLine & "Please correct it. Application is going to shutdown.", "Error")
                Exit Sub
            End If

            ' No current location yet: the user chooses one before any menu works at it.
            If g_strCurrentLocationID = String.Empty Or g_strCurrentLocationName = String.Empty Then
                Using frm As New frmLocation(Application.ProductVersion)
                    frm.ShowDialog()
                End Using
            End If

            Using frm As New frmLogin
                If frm.ShowDialog() <> DialogResult.OK Then Exit Sub
            End Using

            If g_ApplicationMode = ApplicationMode.Tablet Then
                Application.Run(New frmTabletMenuMain)
            Else
                Application.Run(New frmMenuMain)
            End If
        Catch ex As Exception
            MessageBox.Show("mdlStartup (Main) - " & ex.Message)
        End Try
    End Sub

    Private Function CanConnect(ByVal strConnectionString As String) As Boolean
        Try
            Using sqlConn As New SqlConnection(strConnectionString)
                sqlConn.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the globals from the zConfiguration row of the chosen DPS version and from the saved
    ''' settings.
    ''' </summary>
    Friend Sub LoadConfiguration()
        g_DPSConfiguration = clsDBzConfiguration.GetDataRow(New SqlParameter("@DPSVersionID", g_AppSettings.DPSVersionID))
        If g_DPSConfiguration Is Nothing Then Exit Sub

        g_strServerConnectionString = g_DPSConfiguration.HQSQLConnection
        g_strWebServiceURI = g_DPSConfiguration.WebServiceURI
        g_strWebServiceUser = g_DPSConfiguration.WebServiceUser
        g_strWebServicePass = g_DPSConfiguration.WebServicePass
        g_strSyncScopeName = g_DPSConfiguration.SyncScopeName
        g_strSyncScopeTableNames = g_DPSConfiguration.SyncScopeTableNames
        g_strSyncReScopeTableNames = g_DPSConfiguration.SyncReScopeTableNames

        Select Case g_DPSConfiguration.DPSVersionID
            Case GlobalEnum.DPSVersionOption.TPile
                g_strLabelDiameter = "Pile Size:"
            Case Else
                g_strLabelDiameter = "Pile Diameter:"
        End Select

        g_strCurrentLocationID = g_AppSettings.CurrentLocationID
        g_strCurrentLocationName = g_AppSettings.CurrentLocationName
        g_strPrinterName = g_AppSettings.PrinterName
        g_strNoOfCopies = g_AppSettings.NoOfCopies
        g_strScannerPort = g_AppSettings.ScannerPort
        g_strAutoSyncMode = g_AppSettings.AutoSyncMode

        ' The Wheatstone site, whose pipe deliveries the invoice reports count, is the location of that name.
        Dim drWheatStone As clsDBStoreLocation.clsDrStoreLocation = clsDBStoreLocation.GetDataRow(New SqlParameter("@StoreName", "Wheatstone"))
        g_guidWheatStoneLocation = If(drWheatStone Is Nothing, Guid.Empty, drWheatStone.LocationID)

        ' The PC reaches a handheld device through ActiveSync; its database is the device's SQL CE
        ' file.
        If g_ApplicationMode <> ApplicationMode.Tablet Then
            x_rapi = New OpenNETCF.Desktop.Communication.RAPI
            g_strSqlCeConnString = "Data Source=\" & Application.ProductName & ".sdf"
        End If
    End Sub

End Module
