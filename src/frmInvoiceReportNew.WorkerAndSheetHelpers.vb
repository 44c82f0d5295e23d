Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmInvoiceReportNew
    Inherits System.Windows.Forms.Form

    Private Sub bgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        LoadPipeDelivery(e)
    End Sub

    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        If m_WatingStatus IsNot Nothing Then
            m_WatingStatus.progressBar.Value = e.ProgressPercentage
            m_WatingStatus.lblStatus.Text = m_strWatingMsg
        End If
    End Sub

    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        Me.Cursor = Cursors.Default

        ' Closing the dialog ends its modal loop in the Search handler.
        m_WatingStatus.Close()
        m_WatingStatus.Dispose()
    End Sub

    ''' <summary>The grid groups are built as in the turnover summary report.</summary>
    Private Function CreatGroup(ByVal band As UltraGridBand, ByVal strGroupName As String, ByVal parentGroup As UltraGridGroup) As UltraGridGroup
        Return frmTurnoverSummaryReport.CreatGroup(band, strGroupName, parentGroup)
    End Function

    ''' <summary>The banner is the invoice report's, with this sheet's title.</summary>
    Private Sub CreateReportBanner(ByVal worksheet As Worksheet, ByVal intTotalColumnIndex As Integer, ByVal strTitle As String)
        frmInvoiceReport.CreateReportBanner(worksheet, intTotalColumnIndex, strTitle)
    End Sub

    ''' <summary>
    ''' The total block from intCol: with bands, without bands, total and cumulative total. With a
    ''' date the day's deliveries are counted and the cumulative total adds them to the row above;
    ''' without one the table holds every delivery so far and only the cumulative total is written.
    ''' </summary>
    Private Sub FillPileDeliveredTotalData(ByVal worksheet As Worksheet, ByVal intRow As Integer, ByVal intCol As Integer, ByVal dtPileDelivery As DataTable, Optional ByVal dteDay As Date = Nothing)
        WriteDeliveredCounts(worksheet, intRow, New Integer() {intCol, -1, intCol + 1, -1, intCol + 2, intCol + 3}, dtPileDelivery.Select(), dteDay)
    End Sub

    ''' <summary>
    ''' Six columns per pipe size from intCol (355.6, 457 and 610): with bands and its cumulative,
    ''' without bands and its cumulative, total and its cumulative, counted as in
    ''' FillPileDeliveredTotalData.
    ''' </summary>
    Private Sub FillPileDeliveredData(ByVal worksheet As Worksheet, ByVal intRow As Integer, ByVal intCol As Integer, ByVal dtPileDelivery As DataTable, Optional ByVal dteDay As Date = Nothing)
        For Each diam As String In {"355.6", "457", "610"}
            Dim sizeRows() As DataRow = dtPileDelivery.Select().Where(Function(r) CStr(r("PipeDiameter")) = diam).ToArray()
            WriteDeliveredCounts(worksheet, intRow, New Integer() {intCol, intCol + 1, intCol + 2, intCol + 3, intCol + 4, intCol + 5}, sizeRows, dteDay)
            intCol += 6
        Next
    End Sub

    ''' <summary>aintCols holds pairs of (count column, cumulative column); -1 means no column.</summary>
    Private Sub WriteDeliveredCounts(ByVal worksheet As Worksheet, ByVal intRow As Integer, ByVal aintCols() As Integer, ByVal rows() As DataRow, ByVal dteDay As Date)
        If dteDay <> Nothing Then
            rows = rows.Where(Function(r) CDate(r("TransactionDate")).Date = dteDay.Date).ToArray()
        End If
        Dim intWBand As Integer = rows.Count(Function(r) CBool(r("DrivingBands")))
        Dim aintCounts() As Integer = {intWBand, rows.Length - intWBand, rows.Length}

        For k As Integer = 0 To 2
            Dim intCumCol As Integer = aintCols(k * 2 + 1)
            If dteDay <> Nothing Then
                clsGeneralMethods.SetCellValue(worksheet.Rows(intRow).Cells(aintCols(k * 2)), aintCounts(k), CellBorderLineStyle.Thin)
                If intCumCol >= 0 Then
                    Dim intAbove As Integer = CInt(Val(Convert.ToString(worksheet.Rows(intRow - 1).Cells(intCumCol).Value)))
                    clsGeneralMethods.SetCellValue(worksheet.Rows(intRow).Cells(intCumCol), intAbove + aintCounts(k), CellBorderLineStyle.Thin)
                End If
            ElseIf intCumCol >= 0 Then
                clsGeneralMethods.SetCellValue(worksheet.Rows(intRow).Cells(intCumCol), aintCounts(k), CellBorderLineStyle.Thin)
            End If
        Next
    End Sub

End Class
