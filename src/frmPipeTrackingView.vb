Public Class frmPipeTrackingView
    Dim formParent As Form = Nothing
    Dim frm As Form

    ''' <summary>
    ''' Runs the designer setup first, then keeps the passed form in formParent.
    ''' </summary>
    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub


    ''' <summary>
    ''' Picks the action by the clicked item's Key; any exception from either action ends up in a
    ''' message box here.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Print Preview"
                    UltraPrintPreviewDialog1.ShowDialog(Me)

                Case "Export Excel"
                    SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.RestoreDirectory = True

                    ' Exports only when the user confirms a file name; cancelling the dialog
                    ' leaves everything unchanged.
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim strFileName As String = SaveFileDialog1.FileName
                        Me.ExportToExcel(strFileName)
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            ' Writes whatever the grid currently shows, so it exports the results of the last
            ' search. An IOException, such as a file already open elsewhere, shows only its
            ' message, while other exceptions show their full ToString text.
            UltraGridExcelExporter1.Export(gridView, strFileName)
        Catch ioEXcep As IO.IOException
            If ioEXcep.Message.Contains("it is being used by another process.") Then

            End If
            MessageBox.Show(ioEXcep.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim strPipeNumber As String = txtPipeNumber.Text.Trim
        ' The trimmed pipe number goes straight to the data layer; the returned table is edited in
        ' place before binding.
        Dim dtTable As DataTable = clsDBPipeTransaction.GetPipeTrackingDataTable(strPipeNumber)

        For Each RowHeader As DataRow In dtTable.Rows
            ' Any code other than g_constTRANSFERIN becomes "Transfered Out", so the grid shows
            ' one of only two labels.
            If RowHeader("Trans Type") = g_constTRANSFERIN Then
                RowHeader("Trans Type") = "Transfered In"
            Else
                RowHeader("Trans Type") = "Transfered Out"
            End If
            ' A null From Location is replaced by an empty string, so the grid shows a blank cell.
            If RowHeader("From Location") Is DBNull.Value Then
                RowHeader("From Location") = ""
            End If
        Next

        ' Binding happens after the loop, so the grid only ever sees the converted values.
        gridView.DataSource = dtTable
    End Sub

    Private Sub UltraPrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraPrintPreviewDialog1.Load
        ' 100 * 0.01 gives a zoom factor of 1.0, which is 100%.
        UltraPrintPreviewDialog1.PreviewSettings.Zoom = 100 * 0.01
        UltraPrintPreviewDialog1.Document.DocumentName = "Preview"
        UltraPrintPreviewDialog1.Text = "Preview"
    End Sub

    Private Sub gridView_InitializePrint(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles gridView.InitializePrint

        ' The grid raises InitializePrint when the preview dialog builds the print document, so
        ' these settings apply to every preview and print.
        SetupPrint(e)
    End Sub
    Private Sub SetupPrint(ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs)
        Try
            Dim pipeQty As Integer = 0
            ' Fits all columns onto one page width, and the print range is set to all pages
            ' whether or not this succeeds.
            e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
            e.PrintDocument.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
        Catch
            e.PrintDocument.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
        End Try
        e.PrintDocument.DefaultPageSettings.Landscape = False
        e.DefaultLogicalPageLayoutInfo.PageHeader = "Pipe Tracking"

        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 20
    End Sub
End Class
