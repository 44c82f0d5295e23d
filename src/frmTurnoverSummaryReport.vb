' Displays a pile installation turnover summary in a grouped grid and exports it to a formatted
' Excel workbook. A search reads the area, diameter and optional date filters, then fetches a
' DataTable and binds it to dgView. Each column goes into one of six header groups by its
' position, and grid formulas fill the computed elevation columns. The export rebuilds the same
' layout on a worksheet: a banner, group labels and column captions, then one row per DataRow. The
' elevation columns are written as Excel formulas that point at other cells in the same row, so
' the caption row must be written before any data row.
Imports Infragistics.Win.UltraWinGrid
Imports System.IO
Imports Infragistics.Documents.Excel
Public Class frmTurnoverSummaryReport
    ''' <summary>
    ''' Parent form passed to the constructor, kept for the life of this form.
    ''' </summary>
    Dim formParent As Form = Nothing
    Dim frm As Form
    Private m_strPileNumber As String = ""
    Private m_daAdapter As System.Data.SqlClient.SqlDataAdapter
    Private m_dataWorkbook As Workbook
    Private m_SheetOne As Worksheet

    Private m_lastHeaderRowIndex As Integer = 8
    Private m_firstDataRowIndex As Integer = 9
    ''' <summary>
    ''' Header groups in the order CreatHeaderForDG adds them; btnSearch_Click picks them by
    ''' position (0 to 5), so that order decides which columns each group heads.
    ''' </summary>
    Private m_listGroup As New List(Of UltraGridGroup)
    Private m_WatingStatus As frmWatingStatus
    ''' <summary>
    ''' Takes the parent form and stores it in formParent after the designer controls are built.
    ''' </summary>
    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.formParent = frm

    End Sub

    ''' <summary>
    ''' Only the "Export Excel" item does anything, and it exports only when the grid holds at least
    ''' one row; other item keys fall through the Select without effect.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strItemKey As String = e.Item.Key
            Select Case strItemKey
                Case "Export Excel"
                    If dgView.Rows.Count > 0 Then
                        Call ExportToExcel()
                    Else
                        clsGeneralMethods.ShowMsg("There is no record on the grid!")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the filter values, runs the report query, binds the result and assigns every column
    ''' to a header group; any failure shows its message, and the cursor is always restored in
    ''' Finally.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dateTo As New DateTime
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dateFrom As New DateTime

            ' Group headers are set up before binding so the column loop below has groups to
            ' assign.
            Call CreatHeaderForDG()

            m_strPileNumber = ""
            ' "%" alone is a match-all pattern; with an area chosen it becomes "%" & text & "%",
            ' so "A1" gives "%A1%".
            Dim strPileArea As String = "%", strPileDiameter As String = ""

            dateTo = dateTo.AddHours(23)
            dateTo = dateTo.AddMinutes(59)
            dateTo = dateTo.AddSeconds(59)

            ' Index 0 is the "Select..." row added in the Load handler, so only a real selection
            ' narrows the area.
            If cboPileArea.SelectedIndex > 0 Then strPileArea &= cboPileArea.Text & "%"

            ' Each picker value is turned into a short date string and parsed back, which drops
            ' the time of day and gives midnight; the end date is then pushed to 23:59:59 so the
            ' whole end day is included. For example, an end value of 14:30 on a day becomes
            ' 23:59:59 that same day.
            If chkDate.Checked = True Then
                Dim date_str As String

                date_str = dtpStartDate.Value.ToShortDateString()
                dateFrom = DateTime.Parse(date_str)

                date_str = dtpEndDate.Value.ToShortDateString()
                dateTo = DateTime.Parse(date_str)
                dateTo = dateTo.AddHours(23)
                dateTo = dateTo.AddMinutes(59)
                dateTo = dateTo.AddSeconds(59)
            Else
                ' With the date filter off, both bounds become the default DateTime value, and
                ' GetTurnoverSummaryReport receives them as they are.
                dateFrom = Nothing
                dateTo = Nothing
            End If

            ' A diameter stays an empty string unless a real entry past "Select..." is chosen.
            If cboPileDiameter.SelectedIndex > 0 Then strPileDiameter = cboPileDiameter.Text

            Dim dtSource As DataTable = clsDBPileInstallationRecord.GetTurnoverSummaryReport(strPileArea, strPileDiameter, dateFrom, dateTo)
            Me.dgView.DataSource = dtSource
            Me.dgView.DisplayLayout.Bands(0).Columns("1st Pile Number").Hidden = True

            ' Columns are grouped by position, in the same ranges the Excel export merges in row
            ' 6: 0–1 unlabelled, 2–3 PREDRILL, 4–14 FIRST PILE SECTION, 15–24 SPLICED SECTION,
            ' 25–31 SPLICE INFORMATION, and every column from 32 on DESIGN INFORMATION. Changing
            ' the query's column order shifts columns between groups.
            For colIndex As Integer = 0 To dtSource.Columns.Count - 1 Step 1
                If colIndex >= 0 And colIndex <= 1 Then
                    Me.dgView.DisplayLayout.Bands(0).Columns(colIndex).RowLayoutColumnInfo.ParentGroup = m_listGroup.Item(0)
                ElseIf colIndex >= 2 And colIndex <= 3 Then
                    Me.dgView.DisplayLayout.Bands(0).Columns(colIndex).RowLayoutColumnInfo.ParentGroup = m_listGroup.Item(1)
                ElseIf colIndex >= 4 And colIndex <= 14 Then
                    Me.dgView.DisplayLayout.Bands(0).Columns(colIndex).RowLayoutColumnInfo.ParentGroup = m_listGroup.Item(2)
                ElseIf colIndex >= 15 And colIndex <= 24 Then
                    Me.dgView.DisplayLayout.Bands(0).Columns(colIndex).RowLayoutColumnInfo.ParentGroup = m_listGroup.Item(3)
                ElseIf colIndex >= 25 And colIndex <= 31 Then
                    Me.dgView.DisplayLayout.Bands(0).Columns(colIndex).RowLayoutColumnInfo.ParentGroup = m_listGroup.Item(4)
                Else
                    Me.dgView.DisplayLayout.Bands(0).Columns(colIndex).RowLayoutColumnInfo.ParentGroup = m_listGroup.Item(5)
                End If
            Next

            Me.dgView.DisplayLayout.Bands(0).Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.dgView.DisplayLayout.Bands(0).Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            lblTotalRecord.Text = dtSource.Rows.Count.ToString()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Attaches the calc manager so the column formulas set in gridView_InitializeLayout are
    ''' evaluated, then fills both filter combo boxes.
    ''' </summary>
    Private Sub frmTurnoverSummaryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            dgView.CalcManager = Me.UltraCalcManager1

            Dim dtPileArea As DataTable = clsDBPileSchedule.GetPileAreaList()
            ' A "Select..." row is put at index 0 of each list so that SelectedIndex 0 means "no
            ' filter" in btnSearch_Click.
            Dim drPileArea As DataRow = dtPileArea.NewRow()
            drPileArea(0) = "Select..."
            dtPileArea.Rows.InsertAt(drPileArea, 0)
            Me.cboPileArea.DataSource = dtPileArea
            Me.cboPileArea.DisplayMember = "PileArea"
            Me.cboPileArea.ValueMember = "PileArea"

            If dtPileArea.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0
                Dim dtPileDiameterList As DataTable = clsDBPileSchedule.GetPileDiameterList()
                Dim drPileDiameter As DataRow = dtPileDiameterList.NewRow()
                drPileDiameter(0) = "Select..."
                dtPileDiameterList.Rows.InsertAt(drPileDiameter, 0)
                cboPileDiameter.DataSource = dtPileDiameterList
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The date pickers are enabled only while the date filter box is checked, matching the
    ''' chkDate.Checked test used in the search.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    ''' <summary>
    ''' Writes the bound DataTable to a new worksheet: banner rows 0–4, a blank merged row 5, group
    ''' labels in row 6, column captions in row 7, and data from row 8 (Excel row 9). It then sets
    ''' column formatting and asks where to save. The merged ranges assume at least 33 columns.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim workbook As New Workbook()

        ' The format is set before any worksheet is added.
        workbook.SetCurrentFormat(WorkbookFormat.Excel2007)
        Dim dt As DataTable = CType(dgView.DataSource, DataTable)
        Dim worksheet As Worksheet = workbook.Worksheets.Add("Data Sheet")


        ' The banner also writes the captions into row 7, which the header lookups inside the row
        ' loop depend on.
        Call CreateReportBanner(worksheet, dt)
        Dim regionBlankLine As WorksheetMergedCellsRegion = worksheet.MergedCellsRegions.Add(5, 0, 5, dt.Columns.Count - 1)
        regionBlankLine.Value = ""         'set the value of the merged region.
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        ' These row-6 merges repeat the column ranges used for the grid groups in btnSearch_Click,
        ' so both layouts label the same columns.
        regionBlankLine = worksheet.MergedCellsRegions.Add(6, 0, 6, 1)
        regionBlankLine.Value = ""
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        regionBlankLine = worksheet.MergedCellsRegions.Add(6, 2, 6, 3)
        regionBlankLine.Value = "PREDRILL"
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        regionBlankLine = worksheet.MergedCellsRegions.Add(6, 4, 6, 14)
        regionBlankLine.Value = "FIRST PILE SECTION"
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        regionBlankLine = worksheet.MergedCellsRegions.Add(6, 15, 6, 24)
        regionBlankLine.Value = "SPLICED SECTION"
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        regionBlankLine = worksheet.MergedCellsRegions.Add(6, 25, 6, 31)
        regionBlankLine.Value = "SPLICE INFORMATION"
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        regionBlankLine = worksheet.MergedCellsRegions.Add(6, 32, 6, dt.Columns.Count - 1)
        regionBlankLine.Value = "DESIGN INFORMATION"
        clsGeneralMethods.SetCellRegionFormatting(regionBlankLine, CellBorderLineStyle.Thin)

        Dim rowExcelIndex As Integer = 8

        ' Each DataRow fills one worksheet row, starting at index 8.
        For Each dr As DataRow In dt.Rows
            Dim colIndex As Integer = 0
            Dim rowExcel As WorksheetRow = worksheet.Rows(rowExcelIndex)
            ' GetExcelCellIndex finds a column by its header text in row 7, and ToString(A1,
            ' False) turns that cell into a relative reference such as "K9" for row index 8. These
            ' references are built before any cell in the row is filled.
            Dim drivenLengthString As String = worksheet.Rows(rowExcelIndex).Cells(clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "Driven Length")).ToString(CellReferenceMode.A1, False)
            Dim platformRL As String = worksheet.Rows(rowExcelIndex).Cells(clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "Platform RL")).ToString(CellReferenceMode.A1, False)
            Dim tipElec As Integer = clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "Tip Elevation")
            Dim tipElecString As String = worksheet.Rows(rowExcelIndex).Cells(tipElec).ToString(CellReferenceMode.A1, False)
            Dim plugRL As Integer = clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "Plug RL")
            Dim plugRL_string As String = worksheet.Rows(rowExcelIndex).Cells(plugRL).ToString(CellReferenceMode.A1, False)
            Dim depthOpPlug As Integer = clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "Depth of Plug")
            Dim depthOfPulg_string As String = worksheet.Rows(rowExcelIndex).Cells(depthOpPlug).ToString(CellReferenceMode.A1, False)

            Dim drivenLength_1stRedrive As String = worksheet.Rows(rowExcelIndex).Cells(clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "1st Re-Drive Driven Length")).ToString(CellReferenceMode.A1, False)
            Dim tipElec_1stRedrive As Integer = clsGeneralMethods.GetExcelCellIndex(worksheet.Rows(7), "1st Re-Drive Tip Elevation")
            Dim tipElecStr_1stRedrive As String = worksheet.Rows(rowExcelIndex).Cells(tipElec_1stRedrive).ToString(CellReferenceMode.A1, False)

            ' Every cell gets a thin border; the three computed columns get formulas and the rest
            ' get the DataRow value at the same column index.
            For colInsertIndex As Integer = 0 To dt.Columns.Count - 1
                clsGeneralMethods.SetCellFormatting(rowExcel.Cells(colInsertIndex), CellBorderLineStyle.Thin)

                Select Case colInsertIndex
                    Case tipElec
                        ' If Driven Length were column K and Platform RL column J, row index 8
                        ' yields =If(K9>0,J9-K9,""): tip elevation is platform level minus driven
                        ' length, or blank when the length is not positive.
                        rowExcel.Cells(colInsertIndex).ApplyFormula("=If(" & drivenLengthString & ">0," & platformRL & "-" & drivenLengthString & ","""")")
                        rowExcel.Cells(colInsertIndex).CellFormat.FormatString = "0.000"
                    Case tipElec_1stRedrive
                        rowExcel.Cells(colInsertIndex).ApplyFormula("=If(" & drivenLength_1stRedrive & ">0," & platformRL & "-" & drivenLength_1stRedrive & ","""")")
                        rowExcel.Cells(colInsertIndex).CellFormat.FormatString = "0.000"
                    Case plugRL
                        ' Plug RL tests that Driven Length is not empty, not that it is positive,
                        ' then subtracts Depth of Plug from Platform RL.
                        rowExcel.Cells(colInsertIndex).ApplyFormula("=If(" & drivenLengthString & "<>""""," & platformRL & "-" & depthOfPulg_string & ","""")")
                        rowExcel.Cells(colInsertIndex).CellFormat.FormatString = "0.000"
                    Case Else
                        clsGeneralMethods.SetCellValue(rowExcel.Cells(colInsertIndex), dr.Item(colInsertIndex), CellBorderLineStyle.Thin)
                End Select

            Next

            ' The net effect is to add one to rowExcelIndex so the next DataRow goes on the next
            ' sheet row; the Math.Max result is discarded.
            Math.Max(System.Threading.Interlocked.Increment(rowExcelIndex), rowExcelIndex - 1)

        Next

        ' Formatting runs after all rows are written, and the save dialog comes last.
        Call SetColumnFormatting(worksheet)
        Call SaveExport(workbook)
    End Sub
    ''' <summary>
    ''' Fills rows 0–7 with empty header cells for every column, then merges and styles the title
    ''' and party blocks above the data. Font heights are in twentieths of a point, so 180 is 9 pt,
    ''' 220 is 11 pt and 320 is 16 pt.
    ''' </summary>
    Private Sub CreateReportBanner(ByRef sheetOne As Worksheet, ByVal dt As DataTable)
        Dim rowIndex As Integer = 0

        rowIndex = 0

        For colIndex As Integer = 0 To dt.Columns.Count - 1 Step 1
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(0).Cells(colIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(1).Cells(colIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(2).Cells(colIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(3).Cells(colIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(4).Cells(colIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(5).Cells(colIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(6).Cells(colIndex), "")
            ' Row 7 holds each column caption in upper case; ExportToExcel looks up the computed
            ' columns by the header text found in this row.
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(7).Cells(colIndex), dt.Columns.Item(colIndex).Caption.ToUpper(), CellBorderLineStyle.Thin)
            sheetOne.Rows(6).Cells(colIndex).CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(217, 217, 217))
            sheetOne.Rows(7).Cells(colIndex).CellFormat.Font.Height = 180
            sheetOne.Rows(6).Cells(colIndex).CellFormat.Font.Bold = ExcelDefaultableBoolean.True

            sheetOne.Rows(7).Cells(colIndex).CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(217, 217, 217))
            sheetOne.Rows(7).Cells(colIndex).CellFormat.Font.Height = 180
            sheetOne.Rows(7).Cells(colIndex).CellFormat.Font.Bold = ExcelDefaultableBoolean.True

        Next

        ' The two title blocks cover columns 5 to the last column, so at least 6 columns are
        ' needed for a valid range.
        Dim region As WorksheetMergedCellsRegion = sheetOne.MergedCellsRegions.Add(0, 5, 1, dt.Columns.Count - 1)
        region.CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(0, 32, 96))
        region.CellFormat.Font.ColorInfo = New Infragistics.Documents.Excel.WorkbookColorInfo(Color.White)
        region.CellFormat.Font.Height = 320
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.Value = "SUPPLY & INSTALL STEEL PILING"
        region.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        region.CellFormat.Alignment = HorizontalCellAlignment.Center

        region = sheetOne.MergedCellsRegions.Add(2, 5, 4, dt.Columns.Count - 1)
        region.CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(0, 32, 96))
        region.CellFormat.Font.ColorInfo = New Infragistics.Documents.Excel.WorkbookColorInfo(Color.White)
        region.CellFormat.Font.Height = 320
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.Value = "PILE INSTALLATION SUMMARY"
        region.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        region.CellFormat.Alignment = HorizontalCellAlignment.Center

        ' Columns 0–1 carry labels and columns 2–4 carry right-aligned values in rows 0–4, with
        ' borders drawn so the block looks like one boxed table.
        region = sheetOne.MergedCellsRegions.Add(0, 0, 1, 1)
        region.Value = ""         'set the value of the merged region.
        clsGeneralMethods.SetCellRegionFormatting(region, CellBorderLineStyle.Thin)


        region = sheetOne.MergedCellsRegions.Add(0, 2, 0, 4)
        region.Value = "Onslow, Western Australia"
        clsGeneralMethods.SetCellRegionFormatting(region, CellBorderLineStyle.Thin)      'Sets the formatting to the cells in the region.
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Right
        region.CellFormat.BottomBorderStyle = CellBorderLineStyle.None

        region = sheetOne.MergedCellsRegions.Add(1, 2, 1, 4)
        region.Value = "Valbedex Project LNG Plant"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Right


        region = sheetOne.MergedCellsRegions.Add(2, 0, 2, 1)
        region.Value = "Owner"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Left
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        region = sheetOne.MergedCellsRegions.Add(2, 2, 2, 4)
        region.Value = "Contoso Energy Holdings"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Right


        region = sheetOne.MergedCellsRegions.Add(3, 0, 3, 1)
        region.Value = "Contractor"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Left
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        region = sheetOne.MergedCellsRegions.Add(3, 2, 3, 4)
        region.Value = "Selvevio Western Australia Pty Ltd"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Right


        region = sheetOne.MergedCellsRegions.Add(4, 0, 4, 1)
        region.Value = "Subcontractor"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Left
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin


        region = sheetOne.MergedCellsRegions.Add(4, 2, 4, 4)
        region.Value = "Nordemex Australia Pty Ltd"
        region.CellFormat.Font.Height = 220
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Alignment = HorizontalCellAlignment.Right
        region.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin


    End Sub
    ''' <summary>
    ''' Freezes the 8 header rows and the first 2 columns so they stay visible while scrolling.
    ''' Widths are in 256ths of a character, so 4000 is about 15.6 characters; row 7 is given 800
    ''' twips (40 pt) so long captions have room.
    ''' </summary>
    Private Sub SetColumnFormatting(ByVal worksheet As Worksheet)

        With worksheet.DisplayOptions
            .PanesAreFrozen = True
            .FrozenPaneSettings.FrozenRows = 8
            .FrozenPaneSettings.FrozenColumns = 2
        End With

        worksheet.DefaultColumnWidth = 4000
        worksheet.Columns(2).Width = 5000
        worksheet.Columns(4).Width = 5000
        worksheet.Columns(24).Width = 10000

        worksheet.Rows(7).Height = 800
    End Sub
    ''' <summary>
    ''' Sets the workbook's normal style to 9-pt Calibri (18 * 10 = 180 twentieths of a point), then
    ''' saves only if the user confirms the dialog. The Using block disposes the stream even when
    ''' Save throws, and the error is shown in a message box.
    ''' </summary>
    Private Sub SaveExport(ByVal dataWorkbook As Workbook)
        Dim saveFile As New System.Windows.Forms.SaveFileDialog()

        saveFile.Filter = "Excel files|*.xlsx"
        saveFile.DefaultExt = "xlsx"


        dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)
        Dim defaultFont As Infragistics.Documents.Excel.IWorkbookFont = dataWorkbook.Styles.NormalStyle.StyleFormat.Font
        defaultFont.Name = "Calibri"
        defaultFont.Height = 18 * 10
        If (saveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                Using stream As Stream = saveFile.OpenFile()
                    dataWorkbook.Save(stream)
                    stream.Close()
                End Using
                MessageBox.Show("Done")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Switches band 0 to group layout and adds the six header groups in the order that
    ''' btnSearch_Click indexes them. Any exception here is swallowed, so a failure leaves the grid
    ''' without groups and the search continues.
    ''' </summary>
    Private Sub CreatHeaderForDG()
        Try
            Dim band As UltraGridBand = dgView.DisplayLayout.Bands(0)
            With Me.dgView.DisplayLayout
                .Bands(0).RowLayoutStyle = RowLayoutStyle.GroupLayout
                .Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.HeadersOnly

                Dim group1 As UltraGridGroup = band.Groups.Add("EmptyGroup", "")
                m_listGroup.Add(group1)


                Dim group2 As UltraGridGroup = band.Groups.Add("FirstGroup", "PREDRILL")
                m_listGroup.Add(group2)

                Dim group3 As UltraGridGroup = band.Groups.Add("SecondGroup", "FIRST PILE SECTION")
                m_listGroup.Add(group3)

                Dim group4 As UltraGridGroup = band.Groups.Add("ThirdGroup", "SPLICED SECTION")
                m_listGroup.Add(group4)

                Dim group5 As UltraGridGroup = band.Groups.Add("FourthGroup", "SPLICE INFORMATION")
                m_listGroup.Add(group5)

                Dim group6 As UltraGridGroup = band.Groups.Add("FifthGroup", "DESIGN INFORMATION")
                m_listGroup.Add(group6)

                .Bands(0).Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Bands(0).Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Top

                .Bands(0).Override.HeaderAppearance.BackColor = Color.FromArgb(196, 215, 155)
                .Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select


            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates a group with a new GUID as its key, so callers need not supply unique keys, nests it
    ''' under parentGroup and puts its label on top.
    ''' </summary>
    Friend Shared Function CreatGroup(ByVal band As UltraGridBand, ByVal strGroupName As String, ByVal parentGroup As UltraGridGroup) As UltraGridGroup
        Dim group = band.Groups.Add(System.Guid.NewGuid().ToString(), strGroupName)

        group.RowLayoutGroupInfo.ParentGroup = parentGroup
        group.RowLayoutGroupInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.Top

        Return group
    End Function

    ''' <summary>
    ''' These grid formulas match the Excel ones: Tip Elevation is Platform RL minus Driven Length,
    ''' Plug RL is Platform RL minus Depth of Plug, and the re-drive column uses its own driven
    ''' length. Each is blank when its driven length is empty. They are evaluated through
    ''' UltraCalcManager1, which is attached in the Load handler.
    ''' </summary>
    Private Sub gridView_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgView.InitializeLayout
        e.Layout.Bands(0).Columns("Tip Elevation").Formula = "if([Driven Length] <> """", [Platform RL]-[Driven Length], """")"
        e.Layout.Bands(0).Columns("Plug RL").Formula = "if([Driven Length] <> """", [Platform RL]-[Depth of Plug], """")"
        e.Layout.Bands(0).Columns("1st Re-Drive Tip Elevation").Formula = "if([1st Re-Drive Driven Length] <> """", [Platform RL]-[1st Re-Drive Driven Length], """")"
    End Sub
End Class
