Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Documents.Excel

Public Class frmDailyProductionReport

    Private formParent As Form = Nothing
    Private frm As Form
    Dim m_strPileNumber As String = ""
    Dim m_daAdapter As SqlDataAdapter

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Dim guidPileTestingID As Guid
            Select Case e.Item.Key
                Case "Export Excel"
                    ' Export is offered only once a search has bound the row.
                    If gridView.Rows.Count > 0 Then
                        ExportToExcel()
                    Else
                        clsGeneralMethods.ShowMsg("There is no record on the grid!")
                    End If
                Case "Remove"

                    ' Deletion needs an active row and at most one selected row; with two or more
                    ' rows selected, the user is asked to choose a record instead.
                    If Not gridView.ActiveRow Is Nothing AndAlso Not gridView.Selected.Rows.Count > 1 Then
                        If MessageBox.Show("Are you sure you want to delete this record?", _
                            "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                            ' The cell value is converted to a Guid; a value that cannot convert
                            ' raises an error that the Catch below shows to the user.
                            guidPileTestingID = gridView.ActiveRow.Cells("PileTestingID").Value

                            clsDBPileTesting.Delete(guidPileTestingID)

                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")

                    End If
            End Select
        Catch ex As Exception
            ' Any error in this handler, including one from the delete, ends up only as a message
            ' box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' The whole of both days: the start at midnight, the end at 23:59:59.
            Dim dDateFrom As Date = dtpStartDate.Value.Date
            Dim dDateTo As Date = dtpEndDate.Value.Date.AddDays(1).AddSeconds(-1)
            Dim lstValues As New List(Of Object)

            ' The pipes delivered to the Wheatstone site, counted per diameter and in total with and
            ' without driving bands as the invoice report counts them.
            Dim drDelivered() As DataRow = clsDBPipeTransaction.GetPipeDeliveryToSite(g_guidWheatStoneLocation, dDateFrom, dDateTo).Select()
            For Each strDiameter As String In {"355.6", "457", "610", ""}
                Dim rows() As DataRow = drDelivered.Where(Function(r) strDiameter = "" OrElse CStr(r("PipeDiameter")) = strDiameter).ToArray()
                Dim intWBand As Integer = rows.Count(Function(r) CBool(r("DrivingBands")))
                lstValues.AddRange(New Object() {intWBand, rows.Length - intWBand, rows.Length})
            Next

            ' The active pre-drills of the dates per rig, then of both rigs: their number and linear
            ' metres (the sum of their actual depths).
            Dim drPreDrilled() As DataRow = clsDBPreDrilling.GetDataTable(New SqlParameter("@IsActive", True)).Select() _
                .Where(Function(r) CDate(r("CreatedDate")) >= dDateFrom AndAlso CDate(r("CreatedDate")) <= dDateTo).ToArray()
            For Each astrRigNo As String() In {New String() {"26"}, New String() {"27"}, New String() {"26", "27"}}
                Dim rows() As DataRow = drPreDrilled.Where(Function(r) astrRigNo.Contains(r("RigNo") & "")).ToArray()
                lstValues.AddRange(New Object() {rows.Length, rows.Sum(Function(r) Decimal.Parse(r("ActualDepth") & ""))})
            Next

            ' One row in the designer's columns, bound as the other report screens bind their table.
            Dim dt As New DataTable("Daily Summary")
            For Each col As UltraWinDataSource.UltraDataColumn In UltraDataSource1.Band.Columns
                dt.Columns.Add(col.Key, GetType(Decimal))
            Next
            dt.Rows.Add(lstValues.ToArray())
            gridView.DataSource = dt
            lblTotalRecord.Text = dt.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The grid's table under the invoice report's banner: the column captions on row 6 and the
    ''' rows from row 7, saved where the user chooses.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim dataWorkbook As New Workbook
        Dim dt As DataTable = CType(gridView.DataSource, DataTable)
        Dim sheetOne As Worksheet = dataWorkbook.Worksheets.Add("Data Sheet")

        frmInvoiceReport.CreateReportBanner(sheetOne, dt.Columns.Count - 1, "DAILY PRODUCTION SUMMARY")
        For intColumnIndex As Integer = 0 To dt.Columns.Count - 1
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(6).Cells(intColumnIndex), dt.Columns(intColumnIndex).Caption.ToUpper, CellBorderLineStyle.Thin)
            For intRowIndex As Integer = 0 To dt.Rows.Count - 1
                clsGeneralMethods.SetCellValue(sheetOne.Rows(intRowIndex + 7).Cells(intColumnIndex), dt.Rows(intRowIndex)(intColumnIndex), CellBorderLineStyle.Thin)
            Next
        Next

        Dim saveDialog As New SaveFileDialog()
        saveDialog.Filter = "Excel files|*.xlsx"
        saveDialog.DefaultExt = "xlsx"
        dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)
        If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Using fileStream As IO.Stream = saveDialog.OpenFile
                dataWorkbook.Save(fileStream)
            End Using
            MessageBox.Show("Done")
        End If
    End Sub

    Private Sub frmDailyProductionReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
