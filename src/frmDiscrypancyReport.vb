''' <summary>
''' Lets the user choose a from-location, a to-location and a delivery number, lists the matching
''' delivery discrepancies in the grid and previews them as a report. Load fills both location
''' lists, Search binds the query result to the grid, and the explorer bar's Print Preview item
''' turns the grid's rows into a report dataset and shows the viewer modally.
''' </summary>
Public Class frmDiscrypancyReport
    Dim formParent As Form = Nothing
    Dim frm As Form

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim itmKey As String = e.Item.Key
            Select Case itmKey
                Case "Print Preview"
                    Dim ConNote As String
                    If gridView.Rows.Count > 0 Then
                        ' Only the first row's ConnoteNo is passed to the viewer, so Search must
                        ' already have filled the grid.
                        ConNote = gridView.Rows(0).Cells("ConnoteNo").Value
                        ' The grid's DataSource is converted to a DataTable here, so a non-table
                        ' source throws into the Catch. Using disposes the viewer once ShowDialog
                        ' returns.
                        Using viewer As frmDiscrepancyReportViewer = New frmDiscrepancyReportViewer("Discrepancy.rpt", GetReport(gridView.DataSource), ConNote, cboFromLocation.SelectedValue, cboToLocation.SelectedValue)
                            viewer.ShowDialog()
                        End Using
                    Else
                        MessageBox.Show("There is no record!")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DoPrintPreview()

    End Sub

    ''' <summary>
    ''' Copies just PipeNumber from each source row, so three grid rows give three Discrepancy rows.
    ''' A Nothing or empty table yields an empty dataset.
    ''' </summary>
    Private Function GetReport(ByVal dtSource As DataTable) As dsDiscrepancy
        Dim dsSource As New dsDiscrepancy
        Dim rowtoCreate As dsDiscrepancy.DiscrepancyRow
        If Not dtSource Is Nothing Then
            If dtSource.Rows.Count > 0 Then
                For Each row As DataRow In dtSource.Rows

                    With row
                        rowtoCreate = dsSource.Discrepancy.NewDiscrepancyRow
                        rowtoCreate("PipeNumber") = .Item("PipeNumber")
                        dsSource.Discrepancy.AddDiscrepancyRow(rowtoCreate)
                    End With

                Next
            End If
        End If
        Return dsSource
    End Function

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim ConnoteNo As String = txtDeliveryNo.Text.Trim
        Dim dt As DataTable = clsDBPipeTransaction.GetDeliveryDiscrepancy(cboFromLocation.SelectedValue, cboToLocation.SelectedValue, ConnoteNo)
        gridView.DataSource = dt
        ' The result must contain ConnoteNo, because Print Preview reads it from the first row.
        gridView.DisplayLayout.Bands(0).Columns("ConnoteNo").Hidden = True
    End Sub

    Private Sub frmDiscrypancyReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each combo gets its own table so that they don't share one binding position. Setting
        ' SelectedIndex to 0 throws if no locations come back.
        Dim dt As DataTable = clsDBStoreLocation.GetStoreLocationList
        Me.cboFromLocation.DataSource = dt
        Me.cboFromLocation.DisplayMember = "StoreName"
        Me.cboFromLocation.ValueMember = "LocationID"
        Me.cboFromLocation.SelectedIndex = 0

        Dim dt1 As DataTable = clsDBStoreLocation.GetStoreLocationList
        Me.cboToLocation.DataSource = dt1
        Me.cboToLocation.DisplayMember = "StoreName"
        Me.cboToLocation.ValueMember = "LocationID"
        Me.cboToLocation.SelectedIndex = 0
    End Sub
End Class
