' Records a new condition for a pipe already transferred in at the current location, and keeps a
' running list of those adjustments in a grid. The grid is backed by an in-memory DataTable built
' on Load. The pipe number comes from a keypad dialog. On save, a decision dialog fills the global
' condition, comment and mode-of-failure strings, which are read only after it closes. The
' matching transfer-in transaction is then updated in the database and shown at the top of the
' grid, while the explorer bar offers history, removal and closing.
Imports System.Data.SqlClient
Imports System.Linq
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc

Public Class frmTabletCoatingAdjCond
    Dim m_frm As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SystemEvents_UserPreferenceChangesEventHandler(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        ' Only window-category preference changes reset the font, so the form follows the system
        ' icon-title font.
        If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
            Me.Font = SystemFonts.IconTitleFont
        End If
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "History"
                    ' The list is reset before the history dialog opens, so only removals made in
                    ' that dialog are applied to the grid afterwards.
                    g_arrListTransferInRemovedList = New ArrayList
                    m_frm = New frmTabletTransferInHistory(Nothing) 'transfer list
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                    Dim dt As DataTable = CType(dgTransaction.DataSource, DataTable)
                    For Each i As Guid In g_arrListTransferInRemovedList
                        ' The Guid is compared as text against the string column; an ID with no
                        ' matching row yields an empty array and nothing is removed.
                        Dim rows() As DataRow = dt.Select("[Pipe Transaction ID] = '" & i.ToString() & "'")
                        For Each r As DataRow In rows
                            dt.Rows.Remove(r)
                        Next
                    Next
                    dgTransaction.DataSource = dt
                Case "Remove"
                    If dgTransaction.SelectedRows.Count > 0 Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' Cell 0 is the Pipe Transaction ID column, because Load adds it
                            ' first; only the first selected row is acted on.
                            Dim PipeTransactionID As Guid = New Guid(dgTransaction.SelectedRows(0).Cells(0).Value.ToString())
                            ' The database delete runs before the grid row is touched, so if it
                            ' throws, the row stays and the catch shows the message.
                            clsDBPipeTransaction.Delete(PipeTransactionID)
                            clsGeneralMethods.SetDataMofified(True)
                            CType(dgTransaction.SelectedRows(0).DataBoundItem, DataRowView).Row.Delete()
                            dgTransaction.Refresh()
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

    Private Sub frmTabletCoatingAdjCond_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblLocation.Text = g_strCurrentLocationName & " Yard"
        lblUserName.Text = g_strLogonShortName
        ' These column names must match the Select filters and the row fields used in
        ' btnSave_Click and the History case.
        Dim tbItem As New DataTable("tbItem")
        tbItem.Columns.Add("Pipe Transaction ID", GetType(String))
        tbItem.Columns.Add("Item", GetType(String))
        tbItem.Columns.Add("Condition", GetType(String))
        tbItem.Columns.Add("Date", GetType(DateTime))
        tbItem.Columns.Add("ModeOfFailure", GetType(String))
        dgTransaction.DataSource = tbItem
        g_strTransferComment = ""
        g_strModeOfFailure = ""
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strLocation As String = g_strCurrentLocationName
        Dim strItem As String = txtPipeNo.Text.Trim

        ' The globals are cleared first, so an empty condition after the decision dialog means the
        ' user cancelled.
        g_strTransferCondition = ""
        g_strTransferComment = ""
        g_strModeOfFailure = ""

        Try
            ' The text is already trimmed, so an entry of only spaces is rejected here too.
            If strItem.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please Enter Steel Pipe #?", "Steel Pipe #")
                txtPipeNo.SelectAll()
                txtPipeNo.Focus()
                Exit Sub
            End If
            'Script tro chuyen ve 1 form tablet
            m_frm = New frmTabletTransferDecision
            m_frm.ShowDialog()
            m_frm.Dispose()

            ' No condition chosen: nothing is saved, and the Finally block still restores the
            ' cursor.
            If g_strTransferCondition = "" Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            Dim tbItem As DataTable = CType(dgTransaction.DataSource, DataTable)
            ' Quotes are doubled for the filter syntax, e.g. A'1 becomes 'A''1'; matching rows are
            ' found now but deleted only after the update succeeds.
            Dim rows() As DataRow = tbItem.Select("Item = '" & strItem.Replace("'", "''") & "'")
            Dim loc As New Guid(g_strCurrentLocationID)
            Dim tbTransaction As DataTable = clsDBPipeTransaction.GetPipeTransferIn4Tablet(loc, strItem)
            If tbTransaction.Rows.Count > 0 Then
                ' Only the first returned transaction is updated when several match.
                Dim PipeTransactionID As New Guid(tbTransaction.Rows(0).Item("PipeTransactionID").ToString)

                'UPDATE PipeTransaction table
                Dim prmPipeTransaction(4) As SqlParameter
                ' The array bound of 4 gives five slots, indices 0 to 4, one per parameter.
                prmPipeTransaction(0) = New SqlParameter("@PipeCondition", g_strTransferCondition)
                prmPipeTransaction(1) = New SqlParameter("@TransactionDescription", g_strTransferComment)
                prmPipeTransaction(2) = New SqlParameter("@ModeOfFailure", g_strModeOfFailure)
                prmPipeTransaction(3) = New SqlParameter("@TransactionDate", System.DateTime.Now)
                ' The type is given explicitly because the value is DBNull, which carries no type
                ' of its own.
                prmPipeTransaction(4) = New SqlParameter("@SyncedUTCDate", SqlDbType.DateTime) With {.Value = DBNull.Value}
                clsDBPipeTransaction.Update(PipeTransactionID, prmPipeTransaction)

                ' Earlier grid rows for the same pipe are removed, so each pipe appears once,
                ' showing its latest condition.
                If rows.Count > 0 Then
                    ''Bat dau xoa cai ra khoi grid
                    For index As Integer = 0 To rows.Length - 1
                        rows(index).Delete()
                    Next
                    dgTransaction.Refresh()
                End If

                Dim NewRow As DataRow = tbItem.NewRow
                NewRow("Pipe Transaction ID") = PipeTransactionID
                NewRow("Item") = strItem
                NewRow("Condition") = g_strTransferCondition
                NewRow("Date") = Date.Now
                NewRow("ModeOfFailure") = g_strModeOfFailure
                ' Inserting at index 0 keeps the newest adjustment at the top of the grid.
                tbItem.Rows.InsertAt(NewRow, 0)

                txtPipeNo.Text = ""
                txtPipeNo.Focus()
                g_strTransferComment = ""
                g_strModeOfFailure = ""
            Else
                clsGeneralMethods.ShowMsg("This Pipe has not scanned in!")
            End If
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub txtPipeNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPipeNo.Click
        ' The typed value replaces the text only on OK, so cancelling keeps the previous pipe
        ' number; Using disposes the keypad either way.
        Using frmKeypad As New frmKeypadAlpha("Scan Barcode or Enter Pipe #:")
            frmKeypad.Value = txtPipeNo.Text
            If frmKeypad.ShowDialog = DialogResult.OK Then txtPipeNo.Text = frmKeypad.Value
        End Using
    End Sub

End Class
