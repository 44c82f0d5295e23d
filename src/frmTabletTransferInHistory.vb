''' <summary>
''' Lists transfer-in pipe transactions for the current location and lets the user delete them. The
''' search handler loads history from the chosen date into the grid and keeps each row's transaction
''' ID in a hidden first column. The item-click handler reads that ID for each row being removed,
''' deletes the record, adds the ID to the shared removed list, marks data as changed and reruns the
''' search to refresh the grid. Errors in either handler are shown in a message instead of being
''' raised.
''' </summary>
Public Class frmTabletTransferInHistory
    Dim m_formParent As Form = Nothing
    Dim m_frm As Form

    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        m_formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Remove"
                    ' This parses as (ActiveRow Is Nothing) = False, so it passes only when a row
                    ' is active.
                    If dgPipeTransaction.ActiveRow Is Nothing = False Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim pipeTransID As Guid

                            ' With zero or one selected row, the active row is deleted rather than
                            ' the selection.
                            If Me.dgPipeTransaction.Selected.Rows.Count <= 1 Then
                                pipeTransID = dgPipeTransaction.ActiveRow.Cells(0).Value
                                clsDBPipeTransaction.Delete(pipeTransID)
                                g_arrListTransferInRemovedList.Add(pipeTransID)
                                btnSearch_Click(Nothing, Nothing)
                            Else
                                ' Finally reloads the grid even if a delete fails partway, so rows
                                ' already deleted vanish; the exception then reaches the outer
                                ' Catch.
                                Try
                                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dgPipeTransaction.Selected.Rows
                                        pipeTransID = row.Cells(0).Value
                                        clsDBPipeTransaction.Delete(pipeTransID)
                                        g_arrListTransferInRemovedList.Add(pipeTransID)
                                        clsGeneralMethods.SetDataMofified(True)
                                    Next
                                Finally
                                    btnSearch_Click(Nothing, Nothing)
                                End Try
                            End If
                            ' Reached only when every delete succeeded; the multi-row loop also
                            ' sets the changed flag after each row it deletes.
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub frmTabletTransferInHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lblCurrentLocation.Text = g_strCurrentLocationName & " Yard"
        Me.lblUserName.Text = g_strLogonShortName
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dt As DataTable
        Dim dFromDate As DateTime
        Try
            ' Reset first so a failed search leaves the total at zero.
            lblTotal.Text = "0"
            Cursor.Current = Cursors.WaitCursor

            ' The lower bound becomes 11:59:59 PM on the day before the picked date, so the whole
            ' picked day is included.
            dFromDate = Me.dtpFromDate.Value.AddDays(-1)
            dFromDate = DateTime.Parse(dFromDate.ToShortDateString() + " 11:59:59 PM")

            dt = clsDBPipeTransaction.GetPipeTransHistory(New Guid(g_strCurrentLocationID), CInt(g_constTRANSFERIN), dFromDate)
            Me.dgPipeTransaction.DataSource = dt
            ' Column 0 holds the transaction ID that the delete handler reads, so it stays first
            ' but hidden.
            dgPipeTransaction.DisplayLayout.Bands(0).Columns(0).Hidden = True

            lblTotal.Text = dt.Rows.Count
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
