' Searches welding records by pile area, diameter and optional date range, shows them in a grid
' whose edits are written back to the database, and turns chosen rows into pile splice record
' reports. A search fills the grid through a kept data adapter, and the cell-update handler later
' reuses that same adapter to save edits. For a report, one record is fetched, converted by
' GetMainReport into a typed report dataset, and shown or exported by the viewer; the signature
' image file it writes is deleted once the viewer is done. A batch export runs a background worker
' behind a modal progress dialog, exports each selected row on the UI thread, and collects per-row
' failures for one message at the end.
Imports System.Data.SqlClient
Imports Microsoft.TabletPC.InkSecureSignature
Imports Infragistics.Win.UltraWinGrid
Imports System.IO
Imports System.ComponentModel

Public Class frmPileSpliceRecordSearch
#Region "Class Attributes"
    ''' <summary>
    ''' The parent form passed to the constructor is stored here.
    ''' </summary>
    Private formParent As Form = Nothing, frm As Form
    Dim m_strPileNumber As String = ""
    ''' <summary>
    ''' Path of the signature image written by GetMainReport; callers read it to delete the file
    ''' once the viewer that uses it is disposed.
    ''' </summary>
    Dim m_strTempSignatureFile As String = ""

    ''' <summary>
    ''' Kept after a search so gridView_AfterCellUpdate can build an update command from the same
    ''' SELECT; it is disposed and replaced on each search.
    ''' </summary>
    Private m_daAdapter As SqlDataAdapter
    Private m_dsSpliceRecord As DataSet
    ''' <summary>
    ''' Progress dialog for the batch export; RunWorkerCompleted closes it, and the worker's
    ''' progress events update it.
    ''' </summary>
    Private m_WatingStatus As frmWatingStatus
    Private m_strExportToFolder As String = ""
    ''' <summary>
    ''' Pile currently being exported; set on each row by the worker and shown by the progress
    ''' handler.
    ''' </summary>
    Private m_strExportPileName As String = ""
    ''' <summary>
    ''' Filled by the worker with "location: message" entries and shown after the dialog closes;
    ''' cleared before each batch run.
    ''' </summary>
    Private m_lstFailedExports As New List(Of String)
#End Region

#Region "Class Constructor"
    Public Sub New(ByVal frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub
#End Region

    ''' <summary>
    ''' Handles the explorer bar commands: "View Report" opens one record in the report viewer, and
    ''' "Batch Export" writes one or many selected records to PDF files in a chosen folder.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim dt As DataTable
        Dim param As List(Of SqlParameter)
        Dim strPileNumber As String
        Dim strPileSpliceId As String
        Try
            Select Case e.Item.Key
                Case "View Report"
                    ' A report needs exactly one record, so no active row or a multi-row selection
                    ' is rejected.
                    If ((Me.gridView.ActiveRow) Is Nothing) OrElse (Me.gridView.Selected.Rows.Count > 1) Then
                        MessageBox.Show("Please choose a record!")
                        Exit Try
                    End If

                    Me.Cursor = Cursors.WaitCursor

                    strPileNumber = CStr(Me.gridView.ActiveRow.Cells("Location").Value)
                    strPileSpliceId = CStr((Me.gridView.ActiveRow.Cells("Pile Splice ID")).Value)
                    param = New List(Of SqlParameter)

                    param.Add(New SqlParameter("@PileNumber", strPileNumber))
                    param.Add(New SqlParameter("@PipeNumber", strPileSpliceId))

                    ' The record is looked up by pile number and splice ID taken from the grid's
                    ' "Location" and "Pile Splice ID" columns.
                    dt = clsDBPipeExtension.GetPileSpliceRecord(strPileNumber, strPileSpliceId)

                    Using Viewer As New frmPileSpliceRecordViewer("PileSpliceRecord.rpt", GetMainReport(dt))
                        Me.Cursor = Cursors.Default
                        Viewer.ShowDialog()

                        ' The report reads the signature image from this temp path, so it can only
                        ' be deleted after the viewer has closed.
                        clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
                    End Using

                Case "Batch Export"
                    Try
                        Me.Cursor = Cursors.WaitCursor

                        ' Without an active row there is nothing to export, and the user is told
                        ' to choose one.
                        If Not Me.gridView.ActiveRow Is Nothing Then
                            If folderBrowserDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                m_strExportToFolder = folderBrowserDlg.SelectedPath

                                ' With zero or one selected rows the active row is exported
                                ' directly on this thread; more rows go through the background
                                ' worker.
                                If Me.gridView.Selected.Rows.Count <= 1 Then
                                    strPileNumber = CStr(Me.gridView.ActiveRow.Cells("Location").Value)
                                    strPileSpliceId = CStr((Me.gridView.ActiveRow.Cells("Pile Splice ID")).Value)
                                    param = New List(Of SqlParameter)

                                    param.Add(New SqlParameter("@PileNumber", strPileNumber))
                                    param.Add(New SqlParameter("@PipeNumber", strPileSpliceId))

                                    dt = clsDBPipeExtension.GetPileSpliceRecord(strPileNumber, strPileSpliceId)

                                    Using Viewer As New frmPileSpliceRecordViewer("PileSpliceRecord.rpt", GetMainReport(dt))
                                        Me.Cursor = Cursors.Default

                                        ' The PDF is named after the pile number in the chosen
                                        ' folder.
                                        Viewer.ExportToPDF(m_strExportToFolder & "\" & strPileNumber & ".pdf")

                                        clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
                                    End Using
                                Else
                                    ' The dialog is given the worker; ShowDialog then blocks here
                                    ' until RunWorkerCompleted closes it, so the checks that
                                    ' follow see the finished results.
                                    m_WatingStatus = New frmWatingStatus("Exporting Pile Splice Record", Me.bgWorkerExportBatchPDF)
                                    m_lstFailedExports.Clear()
                                    Me.bgWorkerExportBatchPDF.RunWorkerAsync()
                                    m_WatingStatus.ShowDialog()
                                    If m_lstFailedExports.Count > 0 Then
                                        MessageBox.Show("Export failed for:" & vbCrLf & String.Join(vbCrLf, m_lstFailedExports.ToArray()))
                                    End If
                                    ' RunWorkerCompleted sets Abort when the worker ended with an
                                    ' error, which skips the "Done" message.
                                    If m_WatingStatus.DialogResult = System.Windows.Forms.DialogResult.Abort Then Exit Try
                                End If


                                ' Errors in this branch are caught by the Catch below, which shows
                                ' their message.
                                MessageBox.Show("Done")
                            End If
                        Else
                            MessageBox.Show("Please choose a record!")
                            Exit Try
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try


            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the search filters from the form, fills the grid and shows the record count.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim strStartDate As DateTime
        Dim strEndDate As DateTime
        Dim dt As DataTable

        Dim strPileName As String = "%"
        Dim strPileDiameter As String = ""
        m_strPileNumber = ""

        strEndDate = strEndDate.AddHours(23).AddMinutes(59).AddSeconds(59)
        ' Index 0 is the "Select..." row added on load, so only a real area adds a filter;
        ' choosing area A gives the pattern "%A%", matching pile numbers that contain A anywhere.
        If Me.cboPileArea.SelectedIndex > 0 Then strPileName = strPileName & Me.cboPileArea.Text & "%"

        'Check if perform search based on date range
        If Me.chkDate.Checked = True Then
            ' Parsing the short date string drops the time of day, so the start is midnight of the
            ' chosen day.
            strStartDate = DateTime.Parse(Me.dtpStartDate.Value.ToShortDateString())
            strEndDate = DateTime.Parse(Me.dtpEndDate.Value.ToShortDateString())
            ' The end is moved to the last second of its day so that records from the whole end
            ' date fall inside BETWEEN; an end picked at 14:30 becomes 23:59:59 of that day.
            strEndDate = strEndDate.AddHours(23).AddMinutes(59).AddSeconds(59)
        Else
            ' Nothing for a DateTime is its minimum value, which GetPileWeldingList treats as "no
            ' date filter".
            strStartDate = Nothing
            strEndDate = Nothing
        End If

        If (Me.cboPileDiameter.SelectedIndex > 0) Then strPileDiameter = Me.cboPileDiameter.Text()
        dt = GetPileWeldingList(strPileName, strPileDiameter, strStartDate, strEndDate)

        Me.gridView.DataSource = dt

        ' The ID columns stay in the table for updates but are hidden from the user.
        Me.gridView.DisplayLayout.Bands(0).Columns("WeldingID").Hidden = True
        Me.gridView.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        Me.gridView.DisplayLayout.Bands(0).Columns("Welded Date").Width = 200
        ' Allows multi-cell selections to be copied, which the copy-to-clipboard button relies on.
        Me.gridView.DisplayLayout.Override.AllowMultiCellOperations = AllowMultiCellOperation.Copy

        Me.lblTotalRecord.Text = dt.Rows.Count().ToString
    End Sub

    ''' <summary>
    ''' Builds a parameterized query on the Welding table with the optional filters, fills a new
    ''' table from it, and keeps the adapter for later updates.
    ''' </summary>
    Private Function GetPileWeldingList(ByVal strPileNumber As String, ByVal strPileDiameter As String, startDate As DateTime, endDate As DateTime) As DataTable
        Dim sqlStatement As String
        Dim dt As DataTable = New DataTable("Welding")

        Try
            sqlStatement = "SELECT [WeldingID], [PileNumber] as [Location], [PileLength], [PipeNumber] as [Pile Splice ID], [LocationID], [IsVerticalitySquare], [IsSunny], " _
                           & "[IsOvercast], [IsCold], [IsWet], [IsRaining], [IsCleanWithBrush], [IsCleanUseGrinder], [IsSandBlast], [IsPreheat], [IsOther], [PileSurfaceOther], " _
                           & "[WeldProcedure], [WelderName], [WeldBatchNo], [WeldVerticalityH], [WeldVerticalityV], [WeldWithInToleranceH], [WeldWithInToleranceV], " _
                           & "[SpliceVerticalityH], [SpliceVerticalityV], [SpliceWithInToleranceH], [SpliceWithInToleranceV], [WeldMeetInspection], [InspectionComment], " _
                           & "[InspectorSignDate], [StartDate] as [Welded Date] " _
                           & "FROM [Welding] "

            sqlStatement &= " WHERE [PileNumber] LIKE @PileNumber "
            ' The diameter filter goes through PileSchedule, keeping only piles whose scheduled
            ' diameter matches.
            If strPileDiameter <> "" Then sqlStatement &= " AND PileNumber IN (Select PileNumber from PileSchedule WHERE PileDiameter = @PileDiameter)"
            ' The date filter is added only when a start date was given; both date parameters are
            ' then added below.
            If startDate <> Nothing Then sqlStatement &= " AND [StartDate] BETWEEN @StartDate AND @EndDate"

            ' Rows are ordered by characters 9 to 12 of the pile number.
            sqlStatement &= " ORDER BY SUBSTRING(PileNumber, 9, 4) ASC"

            If Not m_daAdapter Is Nothing Then m_daAdapter.Dispose()
            m_daAdapter = New SqlDataAdapter(sqlStatement, g_strConnectionString)

            If startDate <> Nothing Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@StartDate", startDate)
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@EndDate", endDate)
            End If
            If strPileDiameter <> "" Then m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileDiameter", strPileDiameter)
            m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileNumber", strPileNumber)
            m_daAdapter.Fill(dt)
        Catch ex As Exception
            ' Any failure is rethrown with the method and table named in the message, keeping the
            ' original as the inner exception.
            Throw New ApplicationException("frmPileExtensionSearch.GetPileWeldingList: Error retrieving data from table ""Welding"": " & ex.Message, ex)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Fills the area and diameter combo boxes, each with a "Select..." row at index 0 that the
    ''' search treats as no filter.
    ''' </summary>
    Private Sub frmPileSpliceRecordSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Load Pile Area 
            Dim dataTable As DataTable = clsDBPileSchedule.GetPileAreaList()
            Dim dtNewRow As DataRow = dataTable.NewRow()
            ' The placeholder goes into the first column of the new row.
            dtNewRow(0) = "Select..."
            dataTable.Rows.InsertAt(dtNewRow, 0)

            cboPileArea.DataSource = dataTable
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            'load Pile Diameter
            If dataTable.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0
                dataTable = clsDBPileSchedule.GetPileDiameterList()
                dtNewRow = dataTable.NewRow()
                dtNewRow(0) = "Select..."
                dataTable.Rows.InsertAt(dtNewRow, 0)

                cboPileDiameter.DataSource = dataTable
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"

                cboPileDiameter.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The date pickers are only usable while date filtering is switched on.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkDate.CheckedChanged
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub
    ''' <summary>
    ''' Converts each fetched record into a row of the typed report dataset, renaming columns to the
    ''' report's fields, and on empty or null input returns a dataset with no rows.
    ''' </summary>
    Private Function GetMainReport(dtSource As DataTable) As dsPileSpliceRecord
        Dim dsReportSource As dsPileSpliceRecord = New dsPileSpliceRecord()
        Dim drRecord As dsPileSpliceRecord.PileSpliceRecordRow
        Dim strSignatureFile As String
        Dim strWeldedBy As String
        Dim strLine As String
        Dim strPileNumber As String

        If Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then
            'Set the value of the different column
            For Each r As DataRow In dtSource.Rows
                With r
                    drRecord = dsReportSource.PileSpliceRecord.NewPileSpliceRecordRow()

                    ' Appending an empty string turns a DBNull value into an empty string, the
                    ' pattern used for most fields below.
                    strPileNumber = .Item("PileNumber") & ""

                    drRecord("PipeNumber") = (.Item("FirstPipeNumber") & "").ToString.ToUpper
                    drRecord("PileNumber") = strPileNumber
                    ' StartDate must hold a parseable date; it is formatted as day, abbreviated
                    ' month name and four-digit year.
                    drRecord("SplicedDate") = Date.Parse(.Item("StartDate")).ToString("dd MMM yyyy")
                    drRecord("SpliceNumber") = (.Item("PipeNumber") & "").ToString.ToUpper
                    drRecord("PileLength") = .Item("PileLength") & ""

                    drRecord("SpliceLength") = .Item("Length") & ""
                    drRecord("PileDiameter") = .Item("PileDiameter") & ""
                    ' Both diameter fields take the same PileDiameter value.
                    drRecord("SpliceDiameter") = .Item("PileDiameter") & ""
                    drRecord("IsSunny") = .Item("IsSunny") & ""
                    drRecord("IsOvercast") = .Item("IsOvercast") & ""

                    drRecord("IsCold") = .Item("IsCold") & ""
                    drRecord("IsWet") = .Item("IsWet") & ""
                    drRecord("IsRaining") = .Item("IsRaining") & ""
                    drRecord("IsCleanWBrush") = .Item("IsCleanWithBrush") & ""
                    drRecord("IsCleanUseGrinder") = .Item("IsCleanUseGrinder") & ""

                    drRecord("IsSandBlast") = .Item("IsSandBlast") & ""
                    drRecord("IsPreheat") = .Item("IsPreheat") & ""
                    drRecord("IsOther") = .Item("IsOther") & ""
                    drRecord("WeldBatchNo") = .Item("WeldBatchNo") & ""
                    drRecord("WeldProcedure") = .Item("WeldProcedure") & ""

                    drRecord("VerMeasureH") = .Item("WeldVerticalityH") & ""
                    drRecord("VerMeasureV") = .Item("WeldVerticalityV") & ""
                    drRecord("IsVerMeasureHTolerance") = .Item("WeldWithInToleranceH") & ""
                    drRecord("IsVerMeasureVTolerance") = .Item("WeldWithInToleranceV") & ""

                    drRecord("SpliceVerH") = .Item("SpliceVerticalityH") & ""
                    drRecord("SpliceVerV") = .Item("SpliceVerticalityV") & ""
                    drRecord("IsSpliceVerHTolerance") = .Item("SpliceWithInToleranceH") & ""
                    drRecord("IsSpliceVerVTolerance") = .Item("SpliceWithInToleranceV") & ""

                    drRecord("IsInspected") = .Item("WeldMeetInspection") & ""
                    ' The comment text is the welder line followed by a line break and the
                    ' inspection comment.
                    strWeldedBy = "Welded By " & .Item("WelderName") & "" & vbCrLf
                    strLine = strWeldedBy & .Item("InspectionComment") & ""
                    drRecord("Comments") = strLine

                    ' Each row gets a new GUID file name in the temp folder, and the field keeps
                    ' the latest one for the caller to delete.
                    m_strTempSignatureFile = System.IO.Path.GetTempPath() & "\" & Guid.NewGuid.ToString() & ".jpg"

                    ' When the checkbox is ticked, the supervisor name, signature date and
                    ' signature image are left empty on the report.
                    If Me.chkEmptySupervisorDetailOnReport.Checked = False Then
                        'Supervisor 
                        drRecord("SupervisorSignatureDate") = Date.Parse(.Item("InspectorSignDate")).ToString("dd MMM yyyy")
                        ' The ink signature is drawn onto a 369 by 142 pixel bitmap at offset (1,
                        ' 1).
                        Dim bmpSignature As Bitmap = New Bitmap(369, 142)
                        Dim objSignature As InkSecureSignature = New InkSecureSignature()
                        objSignature.Value = .Item("InspectorSignature")

                        Dim grSignature As Graphics = Graphics.FromImage(bmpSignature)
                        objSignature.Print(grSignature, New Point(1, 1))

                        drRecord("SupervisorName") = objSignature.SignersName

                        grSignature.Dispose()

                        ' The signer name is compared trimmed and upper-cased; for one listed name
                        ' a stored PNG from the application's signature images folder is copied
                        ' instead of saving the drawn bitmap.
                        Select Case objSignature.SignersName.Trim().ToUpper()
                            Case "JOHN SAMPLE"
                                System.IO.File.Copy(System.IO.Path.Combine(System.IO.Path.Combine(AppPath, "Images\Signature"), "John Sample.PNG"), m_strTempSignatureFile)
                            Case Else
                                bmpSignature.Save(m_strTempSignatureFile, Imaging.ImageFormat.Jpeg)
                        End Select
                        bmpSignature.Dispose()

                        ' The report field holds the image path, not the image.
                        drRecord("SupervisorSignature") = m_strTempSignatureFile
                    End If

                    ' The QA date comes from the same inspector sign date and is set whether or
                    ' not the supervisor details are shown.
                    drRecord("QASignatureDate") = Date.Parse(.Item("InspectorSignDate")).ToString("dd MMM yyyy")

                    dsReportSource.PileSpliceRecord.AddPileSpliceRecordRow(drRecord)
                End With
            Next
        End If

        Return dsReportSource
    End Function

    ''' <summary>
    ''' Scans the list returned by GetImageDecoders for a codec whose format GUID matches, returning
    ''' Nothing when none does.
    ''' </summary>
    Private Function GetEncoder(ByVal format As Imaging.ImageFormat) As Imaging.ImageCodecInfo
        Dim codecs As Imaging.ImageCodecInfo() = Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

    ''' <summary>
    ''' Commits the edited cell and writes the grid's table back through the adapter kept from the
    ''' last search.
    ''' </summary>
    Private Sub gridView_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles gridView.AfterCellUpdate
        Try
            gridView.PerformAction(UltraGridAction.ExitEditMode)
            gridView.UpdateData()

            ' The command builder derives the UPDATE from the adapter's SELECT statement.
            Dim cb As New SqlCommandBuilder(Me.m_daAdapter)
            Dim uc As SqlCommand = cb.GetUpdateCommand()

            Me.m_daAdapter.AcceptChangesDuringFill = True 'AcceptChanges during Fill
            Me.m_daAdapter.AcceptChangesDuringUpdate = True 'AcceptChanges during Update (default)

            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On failure the table's pending changes are discarded so the grid goes back to its
            ' last accepted values.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the welded date as day/month/year with a 12-hour time and AM/PM, and the edit mask
    ''' uses the same pattern.
    ''' </summary>
    Private Sub gridView_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles gridView.InitializeLayout
        e.Layout.Bands(0).Columns("Welded Date").Format = "dd/MM/yyyy hh:mm:ss tt"
        e.Layout.Bands(0).Columns("Welded Date").MaskInput = "{date} hh:mm:ss tt"
    End Sub

    ''' <summary>
    ''' Exports each selected row to PDF; the loop runs on the worker thread but each export runs on
    ''' the UI thread via Invoke.
    ''' </summary>
    Private Sub bgWorkerExportBatchPDF_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgWorkerExportBatchPDF.DoWork
        Dim strPileNumber As String
        Dim strPileSpliceId As String
        Dim dt As DataTable
        Dim i As Integer = 0
        Dim param As List(Of SqlParameter)
        ' The grid and the report viewers belong to the UI thread, so the selected rows are read there
        ' and each one is exported there through Invoke; between rows the dialog shows progress.
        Dim selectedRows As New List(Of UltraGridRow)
        Me.Invoke(New MethodInvoker(Sub() selectedRows.AddRange(Me.gridView.Selected.Rows.Cast(Of UltraGridRow)())))
        Dim totalStep As Integer = selectedRows.Count

        For Each row As UltraGridRow In selectedRows

            ' Cancellation is only checked between rows, so a row already being exported finishes
            ' first.
            If bgWorkerExportBatchPDF.CancellationPending = True Then
                e.Cancel = True
                Return
            End If

            Me.Invoke(New MethodInvoker(Sub()
                Try
                    strPileNumber = CStr(row.Cells("Location").Value)
                    strPileSpliceId = CStr((row.Cells("Pile Splice ID")).Value)
                    ' Read by the progress handler to label the dialog.
                    m_strExportPileName = strPileNumber
                    param = New List(Of SqlParameter)

                    param.Add(New SqlParameter("@PileNumber", strPileNumber))
                    param.Add(New SqlParameter("@PipeNumber", strPileSpliceId))

                    dt = clsDBPipeExtension.GetPileSpliceRecord(strPileNumber, strPileSpliceId)

                    Using Viewer As New frmPileSpliceRecordViewer("PileSpliceRecord.rpt", GetMainReport(dt))
                        Dim pdfFileName = m_strExportToFolder & "\" & strPileNumber & ".pdf"
                        ' When the file name is taken, a timestamp down to milliseconds is
                        ' appended, so selected rows with the same pile number each get their own
                        ' file.
                        If File.Exists(pdfFileName) Then
                            pdfFileName = m_strExportToFolder & "\" & strPileNumber & "_" & DateTime.Now.ToString("ddMMyyyy_HHmmssfff") & ".pdf"
                        End If
                        Viewer.ExportToPDF(pdfFileName)

                        clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
                    End Using

                    ' The percentage is based on rows finished before this one; with four rows the
                    ' reports are 0, 25, 50 and 75.
                    bgWorkerExportBatchPDF.ReportProgress(Convert.ToInt32(i * (100 / totalStep)))
                Catch ex As Exception
                    ' A failed row is recorded and the loop goes on with the next row.
                    m_lstFailedExports.Add(Convert.ToString(row.Cells("Location").Value) & ": " & ex.Message)
                End Try
            End Sub))

            ' The counter advances for every row, whether its export succeeded or failed.
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Moves the progress bar and names the pile being exported, if the dialog exists.
    ''' </summary>
    Private Sub bgWorkerExportBatchPDF_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgWorkerExportBatchPDF.ProgressChanged
        If Not Me.m_WatingStatus Is Nothing Then
            Me.m_WatingStatus.progressBar.Value = e.ProgressPercentage
            m_WatingStatus.lblStatus.Text = "Exporting Pile " & m_strExportPileName
        End If
    End Sub

    ''' <summary>
    ''' Runs when the worker ends for any reason; closing the dialog is what lets the Batch Export
    ''' handler continue.
    ''' </summary>
    Private Sub bgWorkerExportBatchPDF_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgWorkerExportBatchPDF.RunWorkerCompleted
        Me.Cursor = Cursors.Default
        ' An error that stopped the export is shown, and the dialog closes as Abort so that the Batch
        ' Export handler does not show "Done".
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            m_WatingStatus.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If
        m_WatingStatus.Close()
        m_WatingStatus.Dispose()
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        ' Selecting every row lets a batch export or a copy cover the whole result.
        Me.gridView.Selected.Rows.AddRange(Me.gridView.Rows.All)
    End Sub

    Private Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        ' Copies the selected cells, which the search enables through AllowMultiCellOperations.
        Me.gridView.PerformAction(UltraGridAction.CopySelectionToClipboard, False, False)
    End Sub
End Class
