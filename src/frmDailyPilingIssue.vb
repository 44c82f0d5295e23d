' Lets the user filter pile installation records by area, diameter and date range, works out
' derived levels and checks for each record, and shows them in a colour-coded grid that can be
' exported to Excel. A search loads the records into m_dtMain, starts bgWorker and then blocks on
' a modal waiting dialog. DoWork picks a calculation routine from the configured version. That
' routine fills derived columns row by row, reports progress and binds the grid on the UI thread.
' RunWorkerCompleted then colours the cells, closes the dialog and shows the record count.
' m_dtMain is the state these steps share, so they must run in that order.
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports System.Data.SqlClient
Public Class frmDailyPilingIssue

    ''' <summary>
    ''' Parent form passed to the constructor.
    ''' </summary>
    Dim formParent As Form = Nothing
    Dim frm As Form
    Dim m_daAdapter As SqlDataAdapter
    Dim m_dataWorkbookDaily As Workbook
    Dim m_strTitle As String = "PILE INSTALLATION DAILY TRACKING"
    ''' <summary>
    ''' Modal progress dialog for the current search, created in btnSearch_Click and closed and
    ''' disposed when the worker completes; ProgressChanged writes to it only while it is set.
    ''' </summary>
    Dim m_WatingStatus As frmWatingStatus
    ''' <summary>
    ''' Report rows for the current search: filled by btnSearch_Click, given derived columns in
    ''' place by the worker, then bound to the grid and counted in RunWorkerCompleted.
    ''' </summary>
    Dim m_dtMain As DataTable
    Dim m_firstDataRowIndex As Integer = 10
    Dim m_sheetOne As Infragistics.Documents.Excel.Worksheet

    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

#Region " Load Data"

    ''' <summary>
    ''' Runs on the worker thread and changes each row of m_dtMain in place. Each group of derived
    ''' columns has its own Try, so a blank or non-numeric input leaves only that group's columns
    ''' unset and the other groups are still filled. Cancellation is checked once per row.
    ''' </summary>
    Private Sub LoadData(ByVal e As DoWorkEventArgs)

        For idx As Integer = 0 To m_dtMain.Rows.Count - 1

            Try

                ' Exiting here also skips the grid binding at the end, so a cancelled load leaves
                ' the grid on the empty table set by the search.
                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                With m_dtMain.Rows(idx)

                    'Combine Verticality X & Y

                    Try

                        Dim strVerticalityX As String = .Item("VerticalityX") & ""
                        Dim strVerticalityY As String = .Item("VerticalityY") & ""

                        ' Either axis recorded as the text ">20" marks the row out of tolerance
                        ' without parsing. PaintTheGrid cannot parse that text, so the cell is
                        ' coloured red.
                        If strVerticalityX = ">20" Or strVerticalityY = ">20" Then
                            .Item("Verticality") = "Out of Tolerance"
                        Else
                            ' Each axis is rounded to three decimals by formatting with N3 and
                            ' converting back; the result is the planar magnitude, e.g. X 3 and Y
                            ' 4 give 5.000.
                            Dim dVerticalityX As Decimal = Decimal.Parse(.Item("VerticalityX") & "")
                            dVerticalityX = CDec(dVerticalityX.ToString("N3"))
                            Dim dVerticalityY As Decimal = Decimal.Parse(.Item("VerticalityY") & "")
                            dVerticalityY = CDec(dVerticalityY.ToString("N3"))
                            .Item("Verticality") = Math.Sqrt(dVerticalityX * dVerticalityX + dVerticalityY * dVerticalityY).ToString("N3")
                        End If
                    Catch ex As Exception
                    End Try

                    ' Same magnitude calculation for the pipe offsets, stored as the plan
                    ' measurement that PaintTheGrid checks against 75.
                    Try
                        Dim dPipeOffsetX As Decimal = Decimal.Parse(.Item("PipeOffsetX") & "")
                        dPipeOffsetX = CDec(dPipeOffsetX.ToString("N3"))
                        Dim dPipeOffsetY As Decimal = Decimal.Parse(.Item("PipeOffsetY") & "")
                        dPipeOffsetY = CDec(dPipeOffsetY.ToString("N3"))
                        .Item("Plan Measurement") = Math.Sqrt(dPipeOffsetX * dPipeOffsetX + dPipeOffsetY * dPipeOffsetY).ToString("N3")
                    Catch ex As Exception
                    End Try

                    Try

                        Dim strPileNumber As String = .Item("Pile Number") & ""
                        ' Every input below is parsed and rounded to three decimals the same way;
                        ' one unparsable value abandons all the level columns for this row.
                        Dim dPlatformRL As Decimal = Decimal.Parse(.Item("Platform RL") & "")
                        dPlatformRL = CDec(dPlatformRL.ToString("N3"))
                        Dim dDrivenLength As Decimal = Decimal.Parse(.Item("Driven Length") & "")
                        dDrivenLength = CDec(dDrivenLength.ToString("N3"))

                        ' Tip elevation is platform level minus driven length, e.g. 10.000 −
                        ' 25.500 = −15.500.
                        Dim dTipElevation As Decimal = dPlatformRL - dDrivenLength
                        dTipElevation = CDec(dTipElevation.ToString("N3"))
                        .Item("Tip Elevation") = dTipElevation.ToString("N3")

                        ' Coating band is fixed relative to the tip: top at tip + 17.44 and bottom
                        ' at tip + 6, so a tip of −15.500 gives a top of 1.94 and a bottom of
                        ' −9.5.
                        Dim dCoatingElevationTop As Decimal = dTipElevation + 17.44
                        .Item("Coating Elevation - Top") = dCoatingElevationTop
                        Dim dCoatingElevationBottom As Decimal = dTipElevation + 6
                        .Item("Coating Elevation -  Bottom") = dCoatingElevationBottom
                        Dim dDepthOfPlug As Decimal = Decimal.Parse(.Item("Depth of Plug") & "")
                        dDepthOfPlug = CDec(dDepthOfPlug.ToString("N3"))
                        Dim dMinimumBaseofCoatingLevel As Decimal = Decimal.Parse(.Item("Minimum Base of Coating Level (m above Site Datum)") & "")
                        dMinimumBaseofCoatingLevel = CDec(dMinimumBaseofCoatingLevel.ToString("N3"))
                        Dim dDesignedTipElevation As Decimal = Decimal.Parse(.Item("Designed Tip Elevation") & "")
                        dDesignedTipElevation = CDec(dDesignedTipElevation.ToString("N3"))

                        ' Plug level is platform level minus plug depth, e.g. 10 − 3 = 7.
                        Dim dPlugRL As Decimal = dPlatformRL - dDepthOfPlug
                        Dim dRequiredTopSoilPlug As Decimal = Decimal.Parse(.Item("Required Top of Soil Plug") & "")
                        dRequiredTopSoilPlug = CDec(dRequiredTopSoilPlug.ToString("N3"))

                        Dim dPipeLength As Decimal = Decimal.Parse(.Item("PipeLength") & "")
                        dPipeLength = CDec(dPipeLength.ToString("N3"))

                        ' For a pile number containing "-RD", the pipe extensions recorded under
                        ' the number without "-RD" are added to the pipe length. Each extension
                        ' adds its length less the length trimmed for weld prep, e.g. 6.0 and 0.1
                        ' add 5.9. An extension row that fails to parse is skipped.
                        If strPileNumber.Contains("-RD") Then
                            Dim param(0) As SqlParameter
                            param(0) = New SqlParameter("@PileNumber", strPileNumber.Replace("-RD", ""))
                            Dim dt As DataTable = clsDBPipeExtension.GetDataTable(param)
                            For Each row In dt.Rows
                                Try
                                    Dim dLength As Decimal = Decimal.Parse(row("Length"))
                                    Dim dLengthTrimmed As Decimal = Decimal.Parse(row("LengthTrimmedForWeldPrep"))
                                    dPipeLength = dPipeLength + dLength - dLengthTrimmed
                                Catch ex As Exception

                                End Try
                            Next
                        End If
                        ' The cut-off level feeds both the upper-coating check and the cut-off
                        ' length below.
                        Dim dPileCutOffLevel As Decimal = Decimal.Parse(.Item("PileCutOffLevel") & "")
                        dPileCutOffLevel = CDec(dPileCutOffLevel.ToString("N3"))

                        'Condition amendment for RAG Checking.
                        If dCoatingElevationBottom > dMinimumBaseofCoatingLevel Then
                            ' Flag is set when the coating bottom lies above the minimum base
                            ' level, e.g. a bottom of −9.5 against a minimum of −10 gives "Yes".
                            .Item("Coating Low Issue") = "Yes"
                        Else
                            .Item("Coating Low Issue") = "No"
                        End If

                        ' Half a metre is taken off the pipe top before comparing with the cut-off
                        ' level. Pipe 30 on tip −15.5 reaches 14.5, less 0.5 is 14, which is above
                        ' a cut-off of 12, so the flag is "No".
                        If (dPipeLength - 0.5) + dTipElevation > dPileCutOffLevel Then
                            .Item("Coating Upper Issue") = "No"
                        Else
                            .Item("Coating Upper Issue") = "Yes"
                        End If

                        .Item("Plug RL") = dPlugRL
                        ' Drill-out never goes below zero: plug 7 against a required top of 6
                        ' gives 1, and plug 5 against 6 gives 0.
                        If (dPlugRL - dRequiredTopSoilPlug) > 0D Then
                            .Item("Required Drill Out (m)") = (dPlugRL - dRequiredTopSoilPlug)
                        Else
                            .Item("Required Drill Out (m)") = 0
                        End If

                        ' Positive when the tip ended above design level; PaintTheGrid colours
                        ' positive values red.
                        .Item("Toe Above Design") = dTipElevation - dDesignedTipElevation
                        ' Pipe top above cut-off level, e.g. (−15.5 + 30) − 12 = 2.5; a negative
                        ' value means the pipe is too short and is coloured red.
                        .Item("Length Cut Off Pile") = (dTipElevation + dPipeLength) - dPileCutOffLevel

                    Catch ex As Exception

                    End Try

                End With

                ' 100 / Count is a floating division, so with 400 rows row 200 reports 200 × 0.25
                ' = 50; the product is converted to Integer when passed.
                bgWorker.ReportProgress(idx * (100 / m_dtMain.Rows.Count))

            Catch ex As Exception
            End Try

        Next

        ' This runs in the worker's DoWork, so the grid is bound and laid out on the UI thread.
        Me.Invoke(New MethodInvoker(Sub()
                                        dgView.DataSource = m_dtMain
                                        dgView.DisplayLayout.Override.HeaderAppearance.BackColor = Color.LightYellow

                                        ' Only the first 15 columns stay visible in this layout.
                                        For idx As Integer = 15 To dgView.DisplayLayout.Bands(0).Columns.Count - 1
                                            dgView.DisplayLayout.Bands(0).Columns(idx).Hidden = True
                                        Next
                                        dgView.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
                                    End Sub))

    End Sub

    ''' <summary>
    ''' Same worker-thread flow as LoadData for the rail version. It stores the offset magnitude as
    ''' "Plan Position Measurement". It sets no coating flags, plug level or drill-out, and it keeps
    ''' only eight columns visible.
    ''' </summary>
    Private Sub LoadDataStadiumRail(ByVal e As DoWorkEventArgs)

        For idx As Integer = 0 To m_dtMain.Rows.Count - 1

            Try

                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                With m_dtMain.Rows(idx)

                    'Combine Verticality X & Y

                    Try

                        Dim strVerticalityX As String = .Item("VerticalityX") & ""
                        Dim strVerticalityY As String = .Item("VerticalityY") & ""

                        If strVerticalityX = ">20" Or strVerticalityY = ">20" Then
                            .Item("Verticality") = "Out of Tolerance"
                        Else
                            Dim dVerticalityX As Decimal = Decimal.Parse(.Item("VerticalityX") & "")
                            dVerticalityX = CDec(dVerticalityX.ToString("N3"))
                            Dim dVerticalityY As Decimal = Decimal.Parse(.Item("VerticalityY") & "")
                            dVerticalityY = CDec(dVerticalityY.ToString("N3"))
                            .Item("Verticality") = Math.Sqrt(dVerticalityX * dVerticalityX + dVerticalityY * dVerticalityY).ToString("N3")
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        Dim dPipeOffsetX As Decimal = Decimal.Parse(.Item("PipeOffsetX") & "")
                        dPipeOffsetX = CDec(dPipeOffsetX.ToString("N3"))
                        Dim dPipeOffsetY As Decimal = Decimal.Parse(.Item("PipeOffsetY") & "")
                        dPipeOffsetY = CDec(dPipeOffsetY.ToString("N3"))
                        .Item("Plan Position Measurement") = Math.Sqrt(dPipeOffsetX * dPipeOffsetX + dPipeOffsetY * dPipeOffsetY).ToString("N3")
                    Catch ex As Exception
                    End Try

                    Try

                        Dim strPileNumber As String = .Item("Pile Number") & ""
                        Dim dPlatformRL As Decimal = Decimal.Parse(.Item("Platform RL") & "")
                        dPlatformRL = CDec(dPlatformRL.ToString("N3"))
                        Dim dDrivenLength As Decimal = Decimal.Parse(.Item("Driven Length") & "")
                        dDrivenLength = CDec(dDrivenLength.ToString("N3"))

                        Dim dTipElevation As Decimal = dPlatformRL - dDrivenLength
                        dTipElevation = CDec(dTipElevation.ToString("N3"))
                        .Item("Tip Elevation") = dTipElevation.ToString("N3")

                        Dim dCoatingElevationTop As Decimal = dTipElevation + 17.44
                        .Item("Coating Elevation - Top") = dCoatingElevationTop
                        Dim dCoatingElevationBottom As Decimal = dTipElevation + 6
                        .Item("Coating Elevation -  Bottom") = dCoatingElevationBottom
                        Dim dDepthOfPlug As Decimal = Decimal.Parse(.Item("Depth of Plug") & "")
                        dDepthOfPlug = CDec(dDepthOfPlug.ToString("N3"))
                        Dim dMinimumBaseofCoatingLevel As Decimal = Decimal.Parse(.Item("Minimum Base of Coating Level (m above Site Datum)") & "")
                        dMinimumBaseofCoatingLevel = CDec(dMinimumBaseofCoatingLevel.ToString("N3"))
                        Dim dDesignedTipElevation As Decimal = Decimal.Parse(.Item("Designed Tip Elevation") & "")
                        dDesignedTipElevation = CDec(dDesignedTipElevation.ToString("N3"))

                        Dim dPlugRL As Decimal = dPlatformRL - dDepthOfPlug
                        Dim dRequiredTopSoilPlug As Decimal = Decimal.Parse(.Item("Required Top of Soil Plug") & "")
                        dRequiredTopSoilPlug = CDec(dRequiredTopSoilPlug.ToString("N3"))

                        Dim dPipeLength As Decimal = Decimal.Parse(.Item("PipeLength") & "")
                        dPipeLength = CDec(dPipeLength.ToString("N3"))

                        If strPileNumber.Contains("-RD") Then
                            Dim param(0) As SqlParameter
                            param(0) = New SqlParameter("@PileNumber", strPileNumber.Replace("-RD", ""))
                            Dim dt As DataTable = clsDBPipeExtension.GetDataTable(param)
                            For Each row In dt.Rows
                                Try
                                    Dim dLength As Decimal = Decimal.Parse(row("Length"))
                                    Dim dLengthTrimmed As Decimal = Decimal.Parse(row("LengthTrimmedForWeldPrep"))
                                    dPipeLength = dPipeLength + dLength - dLengthTrimmed
                                Catch ex As Exception

                                End Try
                            Next
                        End If
                        Dim dPileCutOffLevel As Decimal = Decimal.Parse(.Item("PileCutOffLevel") & "")
                        dPileCutOffLevel = CDec(dPileCutOffLevel.ToString("N3"))

                        ' Same toe and cut-off length formulas as LoadData, using the pipe length
                        ' after any "-RD" extensions.
                        .Item("Toe Above Design") = dTipElevation - dDesignedTipElevation
                        .Item("Length Cut Off Pile") = (dTipElevation + dPipeLength) - dPileCutOffLevel

                    Catch ex As Exception

                    End Try

                End With

                bgWorker.ReportProgress(idx * (100 / m_dtMain.Rows.Count))

            Catch ex As Exception
            End Try

        Next

        Me.Invoke(New MethodInvoker(Sub()
                                        dgView.DataSource = m_dtMain
                                        dgView.DisplayLayout.Override.HeaderAppearance.BackColor = Color.LightYellow

                                        ' Only the first eight columns stay visible in this
                                        ' layout.
                                        For idx As Integer = 8 To dgView.DisplayLayout.Bands(0).Columns.Count - 1
                                            dgView.DisplayLayout.Bands(0).Columns(idx).Hidden = True
                                        Next
                                        dgView.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
                                    End Sub))

    End Sub

#End Region


#Region " Export Functions"

    ''' <summary>
    ''' Shows a save dialog and exports the grid as currently bound to the chosen .xlsx file.
    ''' Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub SaveExport(ByVal dataWorkbook As Workbook)
        Dim dlg As New SaveFileDialog
        dlg.Filter = "Excel files|*.xlsx"
        dlg.DefaultExt = "xlsx"
        Dim ret As DialogResult = dlg.ShowDialog()
        If ret = DialogResult.OK Then
            Me.UltraGridExcelExporter1.Export(dgView, dlg.FileName, Infragistics.Documents.Excel.WorkbookFormat.Excel2007)
            MessageBox.Show("Done")
        End If
    End Sub

#End Region


#Region "Paint Grid"

    ''' <summary>
    ''' Runs on the UI thread after the worker has finished and sets each checked cell to red,
    ''' yellow or green. Every check is in its own Try, so a blank or non-numeric cell is coloured
    ''' red rather than stopping the pass.
    ''' </summary>
    Private Sub PaintTheGrid()
        For i As Integer = 0 To dgView.Rows.Count - 1

            Dim vRow As Infragistics.Win.UltraWinGrid.UltraGridRow = dgView.Rows(i)
            Dim strPipeLength As String = vRow.Cells("PipeLength").Value & ""
            Dim strTipElevation As String = vRow.Cells("Tip Elevation").Value & ""
            Dim strPileCutoffLevel As String = vRow.Cells("PileCutOffLevel").Value & ""
            Dim StrToeAboveDesign As String = vRow.Cells("Toe Above Design").Value & ""
            Dim StrCoatingLowIssue As String = vRow.Cells("Coating Low Issue").Value & ""
            Dim StrCoatingUpperIssue As String = vRow.Cells("Coating Upper Issue").Value & ""
            Dim strFinalSet As String = vRow.Cells("Final Set").Value & ""
            Dim strReqDrillOut As String = vRow.Cells("Required Drill Out (m)").Value & ""
            Dim strVerticality As String = vRow.Cells("Verticality").Value & ""
            Dim strPlanMeasuremnt As String = vRow.Cells("Plan Measurement").Value & ""
            Dim strLengthCutOffPile As String = vRow.Cells("Length Cut Off Pile").Value & ""

            Dim redColor As Color = Color.Red
            Dim greenColor As Color = Color.Green
            Dim yellowColor As Color = Color.Yellow
            Try
                If Decimal.Parse(StrToeAboveDesign) > 0D Then
                    vRow.Cells("Toe Above Design").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Toe Above Design").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Toe Above Design").Appearance.BackColor = redColor
            End Try

            Try
                If StrCoatingLowIssue.Trim.ToUpper() = "YES" Then
                    vRow.Cells("Coating Low Issue").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Coating Low Issue").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Coating Low Issue").Appearance.BackColor = redColor
            End Try

            Try
                If StrCoatingUpperIssue.Trim.ToUpper() = "YES" Then
                    vRow.Cells("Coating Upper Issue").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Coating Upper Issue").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Coating Upper Issue").Appearance.BackColor = redColor
            End Try
            Try
                Dim dFinalSet As Decimal = Decimal.Parse(strFinalSet)

                ' Final set above 85 is red, above 30 up to 85 is yellow, and 30 or less is green;
                ' e.g. 50 is yellow and exactly 85 is yellow.
                If dFinalSet > 85 Then
                    vRow.Cells("Final Set").Appearance.BackColor = redColor
                ElseIf 30 < dFinalSet And dFinalSet <= 85 Then
                    vRow.Cells("Final Set").Appearance.BackColor = yellowColor
                Else
                    vRow.Cells("Final Set").Appearance.BackColor = greenColor
                End If

            Catch ex As Exception
                vRow.Cells("Final Set").Appearance.BackColor = redColor
            End Try

            Try
                If Decimal.Parse(strReqDrillOut) > 0D Then
                    vRow.Cells("Required Drill Out (m)").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Required Drill Out (m)").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Required Drill Out (m)").Appearance.BackColor = redColor
            End Try

            Try
                ' Threshold 20 matches the ">20" text that LoadData turns into "Out of Tolerance".
                If Decimal.Parse(strVerticality) > 20 Then
                    vRow.Cells("Verticality").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Verticality").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Verticality").Appearance.BackColor = redColor
            End Try
            'Issue in Colour coding. Sup Plan Pos Spec = 75.00
            Try
                If Decimal.Parse(strPlanMeasuremnt) > 75 Then
                    vRow.Cells("Plan Measurement").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Plan Measurement").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Plan Measurement").Appearance.BackColor = redColor
            End Try

            Try
                ' Negative cut-off length is red; zero or more is green.
                If Decimal.Parse(strLengthCutOffPile) < 0D Then
                    vRow.Cells("Length Cut Off Pile").Appearance.BackColor = redColor
                Else
                    vRow.Cells("Length Cut Off Pile").Appearance.BackColor = greenColor
                End If
            Catch ex As Exception
                vRow.Cells("Length Cut Off Pile").Appearance.BackColor = redColor
            End Try

            vRow = Nothing
        Next

    End Sub

#End Region


#Region " Form Function"

    ''' <summary>
    ''' Fills the area and diameter combos, each with a "Select..." row inserted at index 0. The
    ''' search reads index 0 as no filter, and the grid is tied to the calc manager here.
    ''' </summary>
    Private Sub frmDailyPilingIssue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            lblDiameterTitle.Text = g_strLabelDiameter
            dgView.CalcManager = UltraCalcManager1

            Dim dtAreaList As DataTable = clsDBPileSchedule.GetPileAreaList
            Dim dRowArea As DataRow = dtAreaList.NewRow
            dRowArea(0) = "Select..."
            dtAreaList.Rows.InsertAt(dRowArea, 0)
            cboPileArea.DataSource = dtAreaList
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"


            ' The inserted placeholder makes the count at least one, so the diameter list loads
            ' whenever the area query succeeds.
            If dtAreaList.Rows.Count > 0 Then

                cboPileArea.SelectedIndex = 0

                'Load Diameter List
                Dim dtDiameterList As DataTable = clsDBPileSchedule.GetPileDiameterList()
                Dim dRowDiameter As DataRow = dtDiameterList.NewRow
                dRowDiameter(0) = "Select..."
                dtDiameterList.Rows.InsertAt(dRowDiameter, 0)
                cboPileDiameter.DataSource = dtDiameterList
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"

                cboPileDiameter.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try
            ' Export is allowed only after a search has bound rows; the Finally restores the
            ' cursor whether or not the export succeeds.
            Select Case e.Item.Key

                Case "Export Excel"

                    If Me.dgView.Rows.Count > 0 Then
                        Me.Cursor = Cursors.WaitCursor
                        SaveExport(m_dataWorkbookDaily)
                    Else
                        MessageBox.Show("Please perform search function first.")
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds the filters, clears the grid, fetches the report rows and starts the background
    ''' calculation. ShowDialog blocks until RunWorkerCompleted closes the waiting dialog. The wait
    ''' cursor set here is restored by that handler.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim pilingArea As String = ""
            Dim pilingdiameter As String = ""
            Dim startDate As DateTime
            Dim endDate As DateTime

            ' Dates are cut back to midnight, and the end date is then moved to 23:59:59 so the
            ' whole last day is included, e.g. an end date at midnight becomes 23:59:59 that day.
            startDate = DateTime.Parse(dtpStartDate.Value.ToShortDateString())

            endDate = DateTime.Parse(dtpEndDate.Value.ToShortDateString())
            endDate = endDate.AddHours(23)
            endDate = endDate.AddMinutes(59)
            endDate = endDate.AddSeconds(59)

            ' Index 0 is the "Select..." row, so filters stay empty unless a real entry is chosen.
            If cboPileArea.SelectedIndex > 0 Then
                pilingArea &= cboPileArea.Text & ""
            End If

            If cboPileDiameter.SelectedIndex > 0 Then
                pilingdiameter = cboPileDiameter.Text
            End If
            ' Resetting constraints and bands before binding an empty table stops the previous
            ' search's layout and hidden columns from carrying over to the new table.
            dgView.ClearXsdConstraints()
            dgView.DisplayLayout.ResetBands()

            dgView.DataSource = New DataTable

            ' A "%" is appended to the area text, so with no area chosen the value passed is "%"
            ' alone.
            pilingArea += "%"
            m_dtMain = clsDBPileInstallationRecord.GetPilingIssueReport(pilingArea, pilingdiameter, startDate, endDate)

            ' The worker must start before ShowDialog, because ShowDialog does not return until
            ' the dialog is closed.
            m_WatingStatus = New frmWatingStatus("Loading data. Please wait...", bgWorker)
            bgWorker.RunWorkerAsync()
            m_WatingStatus.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

    End Sub

    Private Sub UltraCalcManager1_CalculationsCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraCalcManager1.CalculationsCompleted

    End Sub

    ''' <summary>
    ''' Raised on the UI thread, so the dialog's progress bar can be set directly.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgWorker.ProgressChanged

        If m_WatingStatus IsNot Nothing Then
            m_WatingStatus.progressBar.Value = e.ProgressPercentage
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it finished, was cancelled or threw.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted

        Me.Cursor = Cursors.Default

        ' Colouring has to wait until the worker has bound the grid; a cancelled or unmatched run
        ' has nothing bound to colour.
        PaintTheGrid()

        dgView.Refresh()

        If m_WatingStatus IsNot Nothing Then
            m_WatingStatus.Close()
            m_WatingStatus.Dispose()
        End If

        ' A worker exception is shown only after the dialog has closed.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        End If

        ' Counts the fetched rows, which the calculation never removes.
        lblTotalRecord.Text = m_dtMain.Rows.Count

    End Sub

    ''' <summary>
    ''' Chooses the calculation and layout by the configured version. Any other version does no
    ''' work, so the grid stays on the empty table.
    ''' </summary>
    Private Sub bgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork

        Select Case g_DPSConfiguration.DPSVersionID

            Case Is = VersionID.Default

                LoadData(e)

            Case Is = VersionID.StadiumRail

                LoadDataStadiumRail(e)

            Case Else

        End Select

    End Sub

#End Region

End Class
