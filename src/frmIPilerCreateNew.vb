' A WinForms screen for creating one iPiler record by hand. The user loads an Excel sheet into the
' grid, edits it, picks a pile area and pile number, and saves. Saving first checks through
' clsDBiPiler that the pile has no active iPiler data. It then flattens every grid row into one
' string of <B>…</B> records and inserts them with the pile details. Loading a sheet enables the
' save and export buttons, and the grid can be exported back to Excel.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmIPilerCreateNew
    Dim formParent As Form = Nothing
    Dim frm As Form
    Dim m_strPileNumber As String = ""
    Dim m_daAdapter As SqlDataAdapter

    ''' <summary>
    ''' The calling form is kept in formParent; only the designer setup runs besides that.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Save"
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The template path is built as AppPath\Templates\iPilerTemplate.xls and goes through
            ' the same LoadTemplate path as a user-picked file.
            Me.LoadTemplate(System.IO.Path.Combine(System.IO.Path.Combine(AppPath, "Templates"), "iPilerTemplate.xls"))
        Catch ex As Exception
            MessageBox.Show("Invalid Driven Length! Please enter a number.")
        End Try
    End Sub

    Private Sub gridView_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles gridView.InitializeLayout
        ' Header text wraps so the long column titles from the Excel sheet stay readable in narrow
        ' columns.
        e.Layout.Override.WrapHeaderText = DefaultableBoolean.True
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim strPN As String = txtPileNumber.Text.Trim

            ' Index 0 is the "Select..." placeholder row that the Load handler puts first, so
            ' index 0 means no real area has been chosen.
            If cboPileArea.SelectedIndex = 0 Then
                MessageBox.Show("Please select Pile Area:")
                Exit Sub
            ElseIf strPN.Length = 0 Then
                MessageBox.Show("Please enter Pile No:")
                Exit Sub
            End If

            If MessageBox.Show("Are you sure you want to create iPiler for Pile No: " & txtPileNumber.Text.Trim & "?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim param(1) As SqlParameter
                param(0) = New SqlParameter("@PileNumber", strPN)
                param(1) = New SqlParameter("@IsActive", True)
                ' Only active records for this pile number count. If one exists the save stops, so
                ' a pile never gets a second active iPiler entry from this screen.
                Dim dt As DataTable = clsDBiPiler.GetDataTable(param)
                If dt.Rows.Count > 0 Then
                    MessageBox.Show("This Pile already had iPiler data. If you want to create new iPiler data, please remove the current iPiler data first.")
                    Exit Sub
                End If
                ' The grid is bound to the first table of the loaded Excel dataset, so its
                ' DataSource is that DataTable. Edits made in the grid are read back from it here.
                Dim dtSource As DataTable = Me.gridView.DataSource
                Dim jsonString As String = ""
                Dim Counter As Integer = 0
                'save to database

                For Each dr As DataRow In dtSource.Rows
                    Dim idxSN As Integer = 1
                    Dim idxTP As Integer = 3
                    Dim idxSP As Integer = 4
                    Dim idxCL As Integer = 5
                    Dim idxWT As Integer = 6
                    Dim idxZP As Integer = 7

                    ' Values are read by column position, not by name. Column 3 feeds strSN, 4
                    ' feeds strTP, 5 feeds strSP, 6 feeds strCL and 7 feeds strWT. Appending ""
                    ' turns a DBNull cell into an empty string before parsing.
                    Dim strSN As String = dr(idxTP) & ""
                    Dim strTP As String = dr(idxSP) & ""
                    Dim strSP As String = dr(idxCL) & ""
                    Dim strCL As String = dr(idxWT) & ""
                    Dim strWT As String = dr(idxZP) & ""

                    Dim decSN As Decimal = clsGeneralMethods.ParseDecimal(strSN)
                    Dim decTP As Decimal = clsGeneralMethods.ParseDecimal(strTP)
                    Dim decSP As Decimal = clsGeneralMethods.ParseDecimal(strSP)
                    Dim decCL As Decimal = clsGeneralMethods.ParseDecimal(strCL)
                    Dim decWT As Decimal = clsGeneralMethods.ParseDecimal(strWT)

                    ' Counter numbers the records from 1 and is also saved as the record count.
                    Counter += 1
                    ' Take a row whose columns 3 to 7 hold 1.5, 2, 0.3, 4 and 5. It becomes
                    ' <B>1,0,200,0,15,0, 50,40,0,0,30,0</B>: TP and SP are scaled by 100, SN, WT
                    ' and CL by 10, and the fixed slots are zeros. Records are joined with no
                    ' separator between them.
                    jsonString &= "<B>" & Counter & ",0," & (decTP * 100).ToString & ",0," & (decSN * 10).ToString & ",0, " & (decWT * 10).ToString & "," & (decCL * 10).ToString & ",0,0," & (decSP * 100).ToString & ",0" & "</B>"
                Next

                ' The start date picker supplies both date arguments. Counter is passed as a
                ' string, and the three following count arguments are "0".
                clsDBiPiler.Insert("KW-1000", "SampleContractor", cboPileArea.Text, "", "7000", strPN, Me.dtpStartDate.Value.ToString, Me.dtpStartDate.Value.ToString, "", "", "SampleUser", jsonString, "Created iPiler manually", "" & Counter, "" & 0, "" & 0, "" & 0, Date.Now, Date.Now, True)
                MessageBox.Show("Created iPiler data successfully!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LoadTemplate(ByVal strTemplateFile As String)
        ' A non-null DataSource means a sheet is already loaded, so replacing it needs the user's
        ' consent and any grid edits are discarded.
        If Not gridView.DataSource Is Nothing Then
            If MessageBox.Show("You already loaded iPiler template. Do you want to reset it?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' Only the first sheet or table read from the workbook is shown. Its columns become the
        ' positional columns read by btnSave_Click.
        Dim ds As DataSet = clsGeneralMethods.ReadExcelIntoDataset(strTemplateFile)
        gridView.DataSource = ds.Tables(0)
        gridView.DisplayLayout.Bands(0).Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        gridView.DisplayLayout.Bands(0).Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Top
        ' Clicking a header selects the column instead of sorting it, so the row order sent on
        ' save stays as loaded.
        gridView.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
        ' Save and export are enabled only once data is bound.
        btnSave.Enabled = True
        btnExport.Enabled = True

    End Sub

    Private Sub gridView_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles gridView.KeyDown
        ' Each arrow key leaves edit mode, moves one cell and re-enters edit mode, so the arrows
        ' step between cells instead of moving the caret inside the text. Setting e.Handled stops
        ' the grid from also applying its own arrow handling.
        Select Case e.KeyValue
            Case Keys.Left
                Me.gridView.PerformAction(UltraGridAction.ExitEditMode, False, False)
                Me.gridView.PerformAction(UltraGridAction.PrevCell, False, False)
                e.Handled = True
                Me.gridView.PerformAction(UltraGridAction.EnterEditMode, False, False)
            Case Keys.Right
                Me.gridView.PerformAction(UltraGridAction.ExitEditMode, False, False)
                Me.gridView.PerformAction(UltraGridAction.NextCell, False, False)
                e.Handled = True
                Me.gridView.PerformAction(UltraGridAction.EnterEditMode, False, False)
            Case Keys.Up
                Me.gridView.PerformAction(UltraGridAction.ExitEditMode, False, False)
                Me.gridView.PerformAction(UltraGridAction.AboveCell, False, False)
                e.Handled = True
                Me.gridView.PerformAction(UltraGridAction.EnterEditMode, False, False)
            Case Keys.Down
                Me.gridView.PerformAction(UltraGridAction.ExitEditMode, False, False)
                Me.gridView.PerformAction(UltraGridAction.BelowCell, False, False)
                e.Handled = True
                Me.gridView.PerformAction(UltraGridAction.EnterEditMode, False, False)
        End Select
    End Sub

    Private Sub btnLoadFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFromExcel.Click
        OpenFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strFileName As String = OpenFileDialog1.FileName
            ' The extension is lower-cased so ".XLS" passes. .xlsx is accepted as well, even
            ' though the dialog filter lists only *.xls.
            Dim strExt As String = IO.Path.GetExtension(strFileName).ToLowerInvariant()
            If IO.File.Exists(strFileName) AndAlso (strExt = ".xls" Or strExt = ".xlsx") Then
                Me.LoadTemplate(strFileName)
            Else
                MessageBox.Show("Please select an excel file!")
            End If
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' An empty grid is not exported; the user gets a message instead.
        If gridView.Rows.Count > 0 Then
            SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.RestoreDirectory = True
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.ExportToExcel(SaveFileDialog1.FileName)
            End If
        Else
            MessageBox.Show("There is no record on the grid view. Please do Search function first.", "Information")
        End If
    End Sub

    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            UltraGridExcelExporter1.Export(gridView, strFileName)

            MessageBox.Show("Done")

        Catch io As System.IO.IOException
            ' A locked target file is detected by the exception's message text, which gives a
            ' friendlier hint than the raw error.
            If io.Message.Contains("it is being used by another process.") Then
                MessageBox.Show("Unable to replace file. Please close Excel file then try again.", "Information")
                UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
            Else
                MsgBox(io.ToString())
                UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())

            ' Give a chance for the user to try again.
            UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
        End Try
    End Sub

    Private Sub frmIPilerCreateNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A "Select..." row is inserted at position 0 of the pile area list and selected. The save
        ' check relies on this placeholder sitting at index 0.
        Dim dtbPileArea As DataTable = clsDBPileSchedule.GetPileAreaList
        Dim row As DataRow = dtbPileArea.NewRow()
        row(0) = "Select..."

        dtbPileArea.Rows.InsertAt(row, 0)

        cboPileArea.DataSource = dtbPileArea
        cboPileArea.DisplayMember = "PileArea"
        cboPileArea.ValueMember = "PileArea"
        If dtbPileArea.Rows.Count > 0 Then
            cboPileArea.SelectedIndex = 0
        End If
    End Sub
End Class
