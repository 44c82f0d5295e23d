' Lets a user search reprint-label transaction history for one store location over a date range
' and export the results to an Excel file. On load the form fills the location and search-mode
' lists. The Search button builds a whole-day date range, queries clsDBRePrintLabel and binds the
' returned table to gridView. The explorer bar's "Export Excel" item then writes that grid to a
' user-chosen file through UltraGridExcelExporter1.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win
Imports Infragistics.Documents

Public Class frmPipePrintLabelHistory

    Private formParent As Form = Nothing
    Private frm As Form

    Public Sub New(ByVal frm As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.  
        Me.formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Export Excel"
                    ' Export is offered only when the grid holds rows, so a search must have run
                    ' and returned data first.
                    If Me.gridView.Rows.Count > 0 Then
                        Dim strFileName As String
                        Me.SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                        Me.SaveFileDialog1.FilterIndex = 1
                        Me.SaveFileDialog1.RestoreDirectory = True
                        If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                            strFileName = Me.SaveFileDialog1.FileName

                            ExportToExcel(strFileName)
                        End If
                    Else
                        MessageBox.Show("There is no record on the grid view!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            ' Errors from the save dialog or from the menu actions are reported in a message box
            ' and not rethrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim transDate As Date
        Dim transEndDate As Date
        Dim locationid As Guid
        Dim ds As DataTable
        locationid = Me.cboLocation.SelectedValue
        ' Formatting to a short date and parsing it back drops the time of day, so a picker value
        ' of 14:30 becomes midnight of that day.
        transDate = Date.Parse(Me.dtpStartDate.Value.ToShortDateString)
        transEndDate = Date.Parse(Me.dtpEndDate.Value.ToShortDateString)
        ' These three steps stretch the end date to 23:59:59, so a search ending on a given day
        ' still includes that day's transactions.
        transEndDate = transEndDate.AddHours(23)
        transEndDate = transEndDate.AddMinutes(59)
        transEndDate = transEndDate.AddSeconds(59)
        ' Index 0 passes True and any other index passes False to the same query.
        If Me.cboSearchMode.SelectedIndex = 0 Then
            ds = clsDBRePrintLabel.GetRePrintTransDetail(locationid, True, transDate, transEndDate)
        Else
            ds = clsDBRePrintLabel.GetRePrintTransDetail(locationid, False, transDate, transEndDate)
        End If
        Me.gridView.DataSource = ds
        Me.gridView.DisplayLayout.Bands(0).Columns("RePrintLabelID").Hidden = True
        Me.gridView.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
    End Sub

    Private Sub frmPipePrintLabelHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable

        dt = clsDBStoreLocation.GetStoreLocationList
        Me.cboLocation.DataSource = dt
        Me.cboLocation.DisplayMember = "StoreName"
        Me.cboLocation.ValueMember = "LocationID"
        Me.cboSearchMode.SelectedIndex = 0
        ' In LocalStores mode the location is locked to the current store.
        If g_ApplicationMode = ApplicationMode.LocalStores Then
            ' An empty current location ID leaves no selection; any other value must be in Guid
            ' format, or the Guid constructor throws.
            Me.cboLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))
            Me.cboLocation.Enabled = False
        Else
            ' Outside LocalStores mode the first listed location is the default.
            Me.cboLocation.SelectedIndex = 0
        End If
    End Sub

    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            UltraGridExcelExporter1.Export(gridView, strFileName)
        Catch ioex As IOException
            If ioex.Message.Contains("it is being used by another process.") Then
            End If
            ' An IO failure, such as the target file being open elsewhere, shows only its message,
            ' while other errors show the full exception text.
            MessageBox.Show(ioex.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
