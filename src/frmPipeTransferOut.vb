' Shows pipe transfer-out transactions for a chosen store location and date range in a grid, and
' lets the user add, edit, delete and export them to Excel from an explorer bar. The Load handler
' fills the location combo, which the search then reads. After each add, edit or delete, the
' explorer bar handler calls the search handler directly, so the grid and record count show the
' change. Edit and Remove act on the grid's active row, using its hidden PipeTransactionID column.
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmPipeTransferOut

    Dim formParent As Form = Nothing
    ''' <summary>
    ''' Holds the add/edit dialog most recently opened by the explorer bar; it is replaced on each
    ''' Add or Edit.
    ''' </summary>
    Dim frm As Form

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try
            Dim strAction As String
            strAction = e.Item.Key

            If strAction = "Add" Then
                ' Add passes Guid.Empty where Edit passes the selected row's ID.
                frm = New frmPipeTransferOutAddEdit(Guid.Empty, "")
                frm.ShowDialog()
                ' ShowDialog blocks until the dialog closes, so the refresh runs after any save;
                ' Nothing is passed because the search handler ignores its arguments.
                btnSearch_Click(Nothing, Nothing)

            ElseIf strAction = "Edit" Then
                If gridView.ActiveRow IsNot Nothing Then
                    Dim transactionID As Guid

                    ' A Nothing cell value becomes Guid.Empty; both IIf branches are evaluated,
                    ' which is harmless here.
                    transactionID = IIf(gridView.ActiveRow.Cells("PipeTransactionID").Value Is Nothing, Guid.Empty, gridView.ActiveRow.Cells("PipeTransactionID").Value)

                    frm = New frmPipeTransferOutAddEdit(transactionID, "")
                    frm.ShowDialog()
                    btnSearch_Click(Nothing, Nothing)
                Else
                    MessageBox.Show("Please choose a transaction!")

                End If
            ElseIf strAction = "Remove" Then
                If gridView.ActiveRow IsNot Nothing Then
                    If MessageBox.Show("Are you sure you want to delete this transaction?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim transactionID As Guid

                        transactionID = IIf(gridView.ActiveRow.Cells("PipeTransactionID").Value Is Nothing, Guid.Empty, gridView.ActiveRow.Cells("PipeTransactionID").Value)

                        ' Runs only after the user answers Yes.
                        clsDBPipeTransaction.Delete(transactionID)
                        btnSearch_Click(Nothing, Nothing)
                    End If
                Else
                    MessageBox.Show("Please choose a transaction!")
                End If

            ElseIf strAction = "Export Excel" Then
                ' The save dialog opens only when the grid has rows.
                If gridView.Rows.Count > 0 Then
                    Dim reportName As String

                    SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.RestoreDirectory = True
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        reportName = SaveFileDialog1.FileName
                        ExportToExcel(reportName)
                    End If

                Else
                    MessageBox.Show("There is no record on the grid view!")
                End If
            End If
        Catch ex As Exception
            ' Errors from the dialogs, delete or refresh are shown as a message and the form stays
            ' open.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dt As DataTable
        Dim strLocationID As Guid
        Dim strConnoteNumber As String
        Dim strPipeNumber As String
        Dim dateStart As Date
        Dim dateEnd As Date
        Dim strCondition As String
        strLocationID = IIf(cboLocation.SelectedValue Is Nothing, Guid.Empty, cboLocation.SelectedValue)
        strConnoteNumber = txtConnoteNo.Text.Trim
        strPipeNumber = txtPipeNumber.Text.Trim

        ' Round-tripping through the short date string drops the time of day, so a picker value of
        ' 14:30 on the 3rd becomes 00:00 on the 3rd.
        dateStart = Date.Parse(dtpStartDate.Value.ToShortDateString)
        dateEnd = Date.Parse(dtpEndDate.Value.ToShortDateString)
        ' These three steps move the end to 23:59:59 on the end day, so transactions later that
        ' day are still included.
        dateEnd = dateEnd.AddHours(23)
        dateEnd = dateEnd.AddMinutes(59)
        dateEnd = dateEnd.AddSeconds(59)

        strCondition = ""


        dt = clsDBPipeTransaction.GetPipeTransDetail(strLocationID, g_constTRANSFEROUT, dateStart, dateEnd, strConnoteNumber, strPipeNumber)
        gridView.DataSource = dt
        ' The column is only hidden, so its value is still read by Edit and Remove.
        gridView.DisplayLayout.Bands(0).Columns("PipeTransactionID").Hidden = True

        lblTotalRecord.Text = dt.Rows.Count.ToString

    End Sub

    Private Sub frmPipeTransferOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        dt = clsDBStoreLocation.GetStoreLocationList()


        cboLocation.DataSource = dt
        cboLocation.DisplayMember = "StoreName"
        cboLocation.ValueMember = "LocationID"

        If g_ApplicationMode = ApplicationMode.LocalStores Then
            cboLocation.Enabled = False
            ' SelectedValue only resolves once ValueMember is set above. In LocalStores mode the user is
            ' held to the current location.
            cboLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))
        Else
            ' In other modes the combo stays enabled and starts on the first location.
            cboLocation.SelectedIndex = 0
        End If
    End Sub

    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            ' Exports the grid as currently bound to the chosen path.
            UltraGridExcelExporter1.Export(gridView, strFileName)

        Catch err As IO.IOException
            ' IO errors show only their message; other errors below show the full exception text.
            MessageBox.Show(err.Message)
            If err.Message.Contains("it is being used by another process.") Then
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
