' Runs the transfer-in transaction list. On load, the location combo is filled from the store
' locations. A search then fetches transactions of type g_constTRANSFERIN, filtered by location,
' whole-day date range, connote number and pipe number, and binds them to the grid. Each explorer
' bar action opens the add/edit dialog modally, or deletes after confirmation, and then re-runs
' the search so the grid shows the change.
Imports System.Data.SqlClient

''' <summary>
''' Lists the pipe transfer-in transactions (type "300") and opens them for adding and editing.
''' </summary>
Public Class frmPipeTransferIn

    Dim formParent As Form = Nothing
    Dim frm As Form

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    ' Add passes Guid.Empty where Edit passes the selected row's transaction ID.
                    frm = New frmPipeTransferInAddEdit(Guid.Empty)
                    frm.ShowDialog()
                    ' The list is refreshed once the modal dialog closes, whatever result it
                    ' returned.
                    btnSearch_Click(Nothing, Nothing)
                Case "Edit"
                    If gridView.ActiveRow IsNot Nothing Then
                        ' The ID column is hidden by the search but stays in the bound row, so it
                        ' can still be read here.
                        Dim transactionID As Guid = CType(gridView.ActiveRow.Cells("PipeTransactionID").Value, Guid)
                        frm = New frmPipeTransferInAddEdit(transactionID)
                        frm.ShowDialog()
                        btnSearch_Click(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please choose a transaction!")
                    End If
                Case "Remove"
                    If gridView.ActiveRow IsNot Nothing Then
                        If MessageBox.Show("Are you sure you want to delete this transaction?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim transactionID As Guid = CType(gridView.ActiveRow.Cells("PipeTransactionID").Value, Guid)
                            ' The delete and the following refresh both depend on the row the user
                            ' confirmed being the active row.
                            clsDBPipeTransaction.Delete(transactionID)
                            btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        MessageBox.Show("Please choose a transaction!")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' With no location selected, Guid.Empty is passed to the query as the location.
        Dim locationID As Guid = If(cboLocation.SelectedValue Is Nothing, Guid.Empty, CType(cboLocation.SelectedValue, Guid))
        ' The end date runs to 23:59:59 so transfers made during that day are included.
        Dim dateStart As Date = dtpStartDate.Value.Date
        Dim dateEnd As Date = dtpEndDate.Value.Date.AddHours(23).AddMinutes(59).AddSeconds(59)

        Dim dt As DataTable = clsDBPipeTransaction.GetPipeTransDetail(locationID, g_constTRANSFERIN, dateStart, dateEnd, txtConnoteNo.Text.Trim, txtPipeNumber.Text.Trim)
        gridView.DataSource = dt
        ' Hiding the column keeps it in the data source for Edit and Remove.
        gridView.DisplayLayout.Bands(0).Columns("PipeTransactionID").Hidden = True
        lblTotalRecord.Text = dt.Rows.Count.ToString
    End Sub

    Private Sub frmPipeTransferIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboLocation.DataSource = clsDBStoreLocation.GetStoreLocationList()
        cboLocation.DisplayMember = "StoreName"
        cboLocation.ValueMember = "LocationID"

        ' In LocalStores mode the user is held to the current location.
        If g_ApplicationMode = ApplicationMode.LocalStores Then
            cboLocation.Enabled = False
            ' An empty current location leaves no selection, so the search then passes Guid.Empty.
            cboLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))
        Else
            cboLocation.SelectedIndex = 0
        End If
    End Sub
End Class
