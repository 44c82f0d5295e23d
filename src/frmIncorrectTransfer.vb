' Finds pipes that arrived at a chosen location by transfer-in within a date range but have no
' matching transfer-out record, and lists them in a grid. Load fills the location list first, and
' search reads the selected location from it. Search builds a discrepancy DataTable and binds it
' to the grid. Print preview reuses that bound table, copying it into a typed dataset for a report
' viewer. Export writes the grid as shown to an Excel file.
Imports System.IO
Imports Infragistics.Win.UltraWinGrid

Public Class frmIncorrectTransfer
    Dim formParent As Form = Nothing
    Dim frm As Form
    Public Sub New(frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Print Preview"
                    If gridView.Rows.Count > 0 Then
                        ' Search writes the same location into every row, so the hidden ID in the
                        ' first row stands for the whole report.
                        Dim locationID As Guid = New Guid((gridView.Rows(0).Cells("Source Location ID").Value.ToString))
                        ' The grid's data source here is the discrepancy table bound by the
                        ' search.
                        Using frm As New frmIncorrectTransferReportViewer("IncorrectTransfer.rpt", GetReport(gridView.DataSource), locationID)
                            frm.ShowDialog()
                        End Using
                    Else
                        MessageBox.Show("There is no record!")
                        Exit Sub
                    End If
                Case "Export Excel"
                    SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.RestoreDirectory = True
                    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                        Dim filename As String = SaveFileDialog1.FileName
                        ExportToExcel(filename)
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only the pipe number and transaction date are copied into the report table. A null or empty
    ''' source gives back an empty dataset.
    ''' </summary>
    Private Function GetReport(ByVal dtSource As DataTable) As dsIncorrectTransfer
        Dim dsIncorrectTransfer As New dsIncorrectTransfer
        Dim IncorrectTransfer As dsIncorrectTransfer.IncorrectTransferTableRow
        If (dtSource IsNot Nothing AndAlso dtSource.Rows.Count > 0) Then
            For Each dr As DataRow In dtSource.Rows
                With dr
                    IncorrectTransfer = dsIncorrectTransfer.IncorrectTransferTable.NewIncorrectTransferTableRow
                    IncorrectTransfer("PipeNumber") = .Item("Pipe #")
                    IncorrectTransfer("TransactionDate") = .Item("Transaction Date")
                    dsIncorrectTransfer.IncorrectTransferTable.AddIncorrectTransferTableRow(IncorrectTransfer)
                End With
            Next
        End If
        Return dsIncorrectTransfer
    End Function
    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            UltraGridExcelExporter1.Export(gridView, strFileName)
        Catch ex As IOException
            If ex.Message.Contains("it is being used by another process.") Then
            End If
            MsgBox(ex.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The combo's value member is LocationID, so the selected value is the location's Guid.
        Dim locID As Guid = cboLocation.SelectedValue
        ' Formatting as a short date and parsing it back drops the time, so a picked time of 14:30
        ' becomes midnight of that day.
        Dim startDate As Date = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
        Dim enddate As Date = DateTime.Parse(dtpEndDate.Value.ToShortDateString)
        ' These three steps push the end to 23:59:59 of the chosen day, so transactions made later
        ' that day still fall inside the range.
        enddate = enddate.AddHours(23)
        enddate = enddate.AddMinutes(59)
        enddate = enddate.AddSeconds(59)

        Dim dtDiscrepancy As New DataTable("tbDiscrepancy")
        dtDiscrepancy.Columns.Add("Pipe Transaction ID", GetType(String))
        dtDiscrepancy.Columns.Add("Source Location ID", GetType(String))
        dtDiscrepancy.Columns.Add("Pipe #", GetType(String))
        dtDiscrepancy.Columns.Add("Transaction Date", GetType(Date))
        ' Transfer-in transactions received at the selected location within the range; each is
        ' checked below for a matching transfer-out.
        Dim dtStockIn As DataTable = clsDBPipeTransaction.GetPipeTrans(locID, g_constTRANSFERIN, startDate, enddate)
        For Each dr In dtStockIn.Rows
            Dim pipeTransID As Guid = dr("PipeTransactionID")
            Dim connoteNo As String = dr("ConnoteNo")
            Dim pipenumber As String = dr("PipeNumber")
            Dim transDate As String = dr("TransactionDate")
            ' The upper bound 3 gives four slots, indices 0 to 3.
            Dim sqlParam(3) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@TransactionType", g_constTRANSFEROUT)
            sqlParam(1) = New SqlClient.SqlParameter("@ConnoteNo", connoteNo)
            sqlParam(2) = New SqlClient.SqlParameter("@PipeNumber", pipenumber)
            sqlParam(3) = New SqlClient.SqlParameter("@DestinationLocationID", locID)
            ' Looks for a transfer-out with the same connote and pipe number that was sent to this
            ' location. If none is found, the transfer-in has no source record and is listed as a
            ' discrepancy.
            Dim dtstockOut As DataTable = clsDBPipeTransaction.GetDataTable(sqlParam)
            If dtstockOut.Rows.Count <= 0 Then
                Dim drpipeTrans As DataRow = dtDiscrepancy.NewRow
                drpipeTrans("Pipe Transaction ID") = pipeTransID
                drpipeTrans("Source Location ID") = locID
                drpipeTrans("Pipe #") = pipenumber
                ' The date string is stored in a Date column, so the DataTable converts it when
                ' the row is set.
                drpipeTrans("Transaction Date") = transDate
                dtDiscrepancy.Rows.Add(drpipeTrans)
            End If
        Next
        gridView.DataSource = dtDiscrepancy
        ' The ID columns are hidden rather than left out, because print preview reads Source
        ' Location ID from the grid rows.
        gridView.DisplayLayout.Bands(0).Columns("Pipe Transaction ID").Hidden = True
        gridView.DisplayLayout.Bands(0).Columns("Source Location ID").Hidden = True

    End Sub

    Private Sub frmIncorrectTransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = clsDBStoreLocation.GetStoreLocationList
        cboLocation.DataSource = dt
        cboLocation.DisplayMember = "StoreName"
        cboLocation.ValueMember = "LocationID"
        ' In LocalStores mode the location is fixed to the current one. Otherwise the first location is
        ' preselected.
        If g_ApplicationMode = ApplicationMode.LocalStores Then
            cboLocation.Enabled = False
            ' An empty current location ID leaves the combo with no selection.
            cboLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))
        Else
            cboLocation.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The grid is printed at one page wide and in portrait, with a bold, centred 20-point
    ''' "Discrepancy Report" header.
    ''' </summary>
    Private Sub gridView_InitializePrint(sender As Object, e As CancelablePrintEventArgs) Handles gridView.InitializePrint
        Try
            Dim columnNum As Integer = 0
            e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
            e.PrintDocument.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
        Catch
            ' If the page-fit setup throws, the print range is still set to all pages before the
            ' header is applied.
            e.PrintDocument.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
        End Try
        e.PrintDocument.DefaultPageSettings.Landscape = False
        e.DefaultLogicalPageLayoutInfo.PageHeader = "Discrepancy Report"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 20
    End Sub

    Private Sub UltraPrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles UltraPrintPreviewDialog1.Load
        ' 100 * 0.01 gives a zoom factor of 1.0, which is 100 percent.
        UltraPrintPreviewDialog1.PreviewSettings.Zoom = 100 * 0.01

        UltraPrintPreviewDialog1.Document.DocumentName = "Preview"
        UltraPrintPreviewDialog1.Text = "Preview"
    End Sub

End Class
