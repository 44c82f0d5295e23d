' A tablet screen that records pipes transferred into the current location. Load builds an
' in-memory table bound to dgTransaction. Each save runs the decision dialog, then updates this
' location's existing transfer-in row for the pipe or inserts a new one, and puts the pipe at the
' top of the grid. The history and remove actions keep the grid in step with rows deleted from the
' database. Condition, comment and mode of failure pass between this form and its dialogs through
' the g_strTransfer* and g_strModeOfFailure globals, which are cleared before each use.
Imports System.Data.SqlClient
Public Class frmTabletTransferIn
    ''' <summary>
    ''' Holds whichever modal dialog is open; each use creates, shows and disposes it in turn.
    ''' </summary>
    Private m_frm As Form
    ''' <summary>
    ''' Set in Load from the location name; when True, btnSave_Click skips the connote check because
    ''' the connote controls are hidden.
    ''' </summary>
    Private m_blnWheatStoneLocation As Boolean = False
    Public Sub New(ByVal strTitle As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.gbSearch.Text = strTitle
    End Sub

    ''' <summary>
    ''' When window metrics change, the form font follows the system icon title font.
    ''' </summary>
    Private Sub SystemEvents_UserPreferenceChangesEventHandler(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
            Me.Font = System.Drawing.SystemFonts.IconTitleFont
        End If
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "History"
                    ' The list is reset before the history dialog opens, so only Guids added while
                    ' it was open are removed from the grid afterwards.
                    g_arrListTransferInRemovedList = New ArrayList
                    m_frm = New frmTabletTransferInHistory(Nothing)
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                    Dim dt As DataTable = CType(Me.dgTransaction.DataSource, DataTable)
                    For Each id As Guid In g_arrListTransferInRemovedList
                        ' The column stores the Guid as text, so the filter compares against the
                        ' same string form.
                        Dim rows() As DataRow = dt.Select("[Pipe Transaction ID] = '" & id.ToString & "'")
                        For Each r As DataRow In rows
                            dt.Rows.Remove(r)
                        Next
                    Next
                    Me.dgTransaction.DataSource = dt
                Case "Remove"
                    If Me.dgTransaction.SelectedRows.Count > 0 Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' Cell 0 is read as the transaction id. The database row is deleted
                            ' before the grid row.
                            Dim pipeId As New Guid(Me.dgTransaction.CurrentRow.Cells(0).Value.ToString)
                            clsDBPipeTransaction.Delete(pipeId)
                            ' The table row bound to the current grid row is deleted, whatever
                            ' order the grid shows the rows in.
                            CType(Me.dgTransaction.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
                            Me.dgTransaction.Refresh()
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message())
        End Try
    End Sub

    Private Sub frmTabletTransferIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLocation.Text = g_strCurrentLocationName & " Yard"
        lblUserName.Text = g_strLogonShortName
        ' Columns of the grid's backing table; the Pipe Transaction ID column holds the Guid as a
        ' string.
        Dim dt As New DataTable("tbItem")
        dt.Columns.Add("Pipe Transaction ID", GetType(String))
        dt.Columns.Add("Item", GetType(String))
        dt.Columns.Add("Condition", GetType(String))
        dt.Columns.Add("Date", GetType(DateTime))
        dt.Columns.Add("ModeOfFailure", GetType(String))
        Me.dgTransaction.DataSource = dt
        g_strTransferComment = ""
        g_strModeOfFailure = ""
        ' Index 0 counts as no connote chosen in btnSave_Click.
        cboConnoteNo.SelectedIndex = 0
        'Re-design screen for Wheatstone location
        If g_strCurrentLocationName.ToUpper() = "WHEATSTONE" Then
            m_blnWheatStoneLocation = True
            lblPipeNo.Location = New System.Drawing.Point(32, 72)
            txtPipeNo.Location = New System.Drawing.Point(192, 69)
            lblNote.Location = New System.Drawing.Point(32, 113)
            lblConnoteNo.Visible = False
            cboConnoteNo.Visible = False
        Else
            m_blnWheatStoneLocation = False
        End If
        txtPipeNo.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim guidUser As Nullable(Of Guid) = Nothing
        Dim dtUTCDate As Nullable(Of DateTime) = Nothing
        Dim strLocationName As String = g_strCurrentLocationName
        ' The pipe number is trimmed and upper-cased before it is used for the grid filter and the
        ' database lookup.
        Dim strPipeNo As String = Me.txtPipeNo.Text.Trim().ToUpper()
        Dim strConnoteNo As String = Me.cboConnoteNo.Text.Trim()
        g_strTransferCondition = ""
        g_strTransferComment = ""
        g_strModeOfFailure = ""
        Try
            If m_blnWheatStoneLocation = False Then
                If Me.cboConnoteNo.SelectedIndex = 0 Then
                    clsGeneralMethods.ShowMsg("Please select Connote #?", "Connote #")
                    Me.cboConnoteNo.Focus()
                    Exit Sub
                End If
            End If

            If strPipeNo.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please Enter Steel Pipe #?", "Steel Pipe #")
                Me.txtPipeNo.SelectAll()
                Me.txtPipeNo.Focus()
                Exit Sub
            End If

            ' The decision dialog fills g_strTransferCondition and may fill the comment and mode
            ' of failure; those globals were cleared above.
            m_frm = New frmTabletTransferDecision
            m_frm.ShowDialog()
            m_frm.Dispose()

            ' An empty condition after the dialog means nothing is saved.
            If g_strTransferCondition = "" Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim dt As DataTable = CType(Me.dgTransaction.DataSource, DataTable)
            ' Grid rows for this pipe are found before the save and deleted after it, so the pipe
            ' appears only once, in its newest row.
            Dim r() As DataRow = dt.Select("Item = '" & strPipeNo & "'")

            Dim guidLocationID As New Guid(g_strCurrentLocationID)

            ' Looks up an existing transfer-in for this pipe at this location; if one is found, it
            ' is updated in place rather than inserted again.
            Dim dtb As DataTable = clsDBPipeTransaction.GetPipeTransferIn4Tablet(guidLocationID, strPipeNo)
            Dim pipeID As Guid
            If dtb.Rows.Count > 0 Then
                pipeID = New Guid(dtb.Rows(0)("PipeTransactionID").ToString)

                ' Update transaction record
                Dim params(5) As SqlParameter
                params(0) = New SqlParameter("@ConnoteNo", strConnoteNo)
                params(1) = New SqlParameter("@PipeCondition", g_strTransferCondition)
                params(2) = New SqlParameter("@TransactionDescription", g_strTransferComment)
                params(3) = New SqlParameter("@ModeOfFailure", g_strModeOfFailure)
                params(4) = New SqlParameter("@TransactionDate", DateTime.Now())
                ' On every update, SyncedUTCDate is written as NULL.
                params(5) = New SqlParameter("@SyncedUTCDate", SqlDbType.DateTime) With {.Value = DBNull.Value}
                clsDBPipeTransaction.Update(pipeID, params)
            Else
                ' Insert transaction record
                pipeID = Guid.NewGuid()
                clsDBPipeTransaction.Insert(pipeID, strConnoteNo, strPipeNo, g_constTRANSFERIN, guidUser, New Guid(g_strCurrentLocationID), g_strTransferCondition, g_strTransferComment, g_strModeOfFailure, g_guidUserLogonID, DateTime.Now(), DateTime.UtcNow, dtUTCDate, guidUser)
                ' Caps the grid. With 100 rows, the last (oldest) row is dropped before the new
                ' row goes in at index 0.
                If dt.Rows.Count >= 100 Then
                    dt.Rows.RemoveAt(dt.Rows.Count - 1)
                End If
            End If
            clsGeneralMethods.SetDataMofified(True)

            'Remove all records have same pipe number
            If r.Count > 0 Then
                Dim cnt As Integer = 0
                For cnt = 0 To r.Length - 1
                    r(cnt).Delete()
                Next
                Me.dgTransaction.Refresh()
            End If

            Dim dr As DataRow = dt.NewRow()
            dr("Pipe Transaction ID") = pipeID
            dr("Item") = strPipeNo
            dr("Condition") = g_strTransferCondition
            dr("Date") = DateTime.Now
            dr("ModeOfFailure") = g_strModeOfFailure
            ' Inserting at index 0 keeps the newest transfer at the top of the grid.
            dt.Rows.InsertAt(dr, 0)

            Me.txtPipeNo.Text = ""
            Me.txtPipeNo.Focus()

            ' The condition stays set after the save, but the next save clears it again before the
            ' dialog runs.
            g_strTransferComment = ""
            g_strModeOfFailure = ""
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message())
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub txtPipeNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPipeNo.Click
' If the entered value fails the format check, the keypad opens again with the same text. This
' repeats until the value passes or the keypad is closed without OK.
CheckPipeNumberFormat:
        Using frm As frmKeypadAlpha = New frmKeypadAlpha("Scan Barcode or Enter Pipe #:")
            frm.Value = Me.txtPipeNo.Text
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If clsGeneralMethods.CheckPipeNumberFormat(frm.Value) Then
                    Me.txtPipeNo.Text = frm.Value
                Else
                    clsGeneralMethods.ShowMsg("Invalid Pipe Number Format. The Pipe number should start with three letters and followed by four numbers. e.g AFQ3333")
                    GoTo CheckPipeNumberFormat
                End If
            End If
        End Using
    End Sub

    Private Sub cboConnoteNo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConnoteNo.DropDown
        ' A Static font is created once and then reused, so the list is shown at 30 pt while open.
        ' The handler below sets it back to 14 pt when the list closes.
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30.0!)
        cboConnoteNo.Font = fntLarge
    End Sub

    Private Sub cboConnoteNo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConnoteNo.DropDownClosed
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        cboConnoteNo.Font = fntNormal
    End Sub

    Private Sub txtPipeNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPipeNo.KeyDown
    End Sub
End Class
