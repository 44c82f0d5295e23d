' Excel imports from the program's screens: a workbook made here is picked in the screen's open dialog, its status
' form imports the sheet on a background worker, and the imported rows are read back from the database.
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel

<Collection("StandInDb")>
Public Class ImportTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    ''' <summary>Writes the rows (Nothing: an empty row) into the first sheet of a new .xls or .xlsx file.</summary>
    Private Shared Function MakeWorkbook(ByVal strExt As String, ByVal ParamArray rows As String()()) As String
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "imp" & Guid.NewGuid().ToString("N") & strExt)
        Dim book As New Workbook()
        book.SetCurrentFormat(If(strExt = ".xlsx", WorkbookFormat.Excel2007, WorkbookFormat.Excel97To2003))
        Dim sheet As Worksheet = book.Worksheets.Add("Sheet1")
        For r = 0 To rows.Length - 1
            For c = 0 To If(rows(r) Is Nothing, -1, rows(r).Length - 1)
                If rows(r)(c) <> "" Then sheet.Rows(r).Cells(c).Value = rows(r)(c)
            Next
        Next
        book.Save(strFile)
        Return strFile
    End Function

    ''' <summary>Schedules active piles AREA-1 .. AREA-n for an area; returns the area.</summary>
    Private Shared Function ScheduleArea(ByVal intPiles As Integer) As String
        Dim strArea As String = ExportTests.NewArea("IM")
        For i = 1 To intPiles
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [IsActive]) VALUES (NEWID(), @Pile, 1)", New SqlParameter("@Pile", strArea & "-" & i))
        Next
        Return strArea
    End Function

    ''' <summary>Until disposed, answers what opens modally on any thread, as the user would: types the file
    ''' name into an open dialog and presses Open, presses OK on a message box (counted in Boxes). What a
    ''' background worker posts back runs on the thread of frm, as the UI thread's message loop would run it (a new
    ''' control would otherwise put in a context of its own, which under Mono runs it on the first UI thread made).</summary>
    Friend Class Answerer
        Inherits PostsTo
        Public Boxes As Integer
        Private ReadOnly m_timer As New Timer() With {.Interval = 100}
        Private ReadOnly m_answered As New HashSet(Of Form)

        Public Sub New(ByVal frm As Form, ByVal strFile As String)
            MyBase.New(frm)
            frm.Show()
            Application.DoEvents()
            AddHandler m_timer.Tick, Sub()
                                         For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not m_answered.Contains(x)).ToList()
                                             Dim btns = UserActions.All(f).OfType(Of Button)().ToList()
                                             Dim btnOpen = btns.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                                             Dim btnOK = btns.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
                                             Dim cboName = UserActions.All(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                             If btnOpen IsNot Nothing AndAlso cboName IsNot Nothing Then
                                                 m_answered.Add(f)
                                                 cboName.Text = strFile
                                                 btnOpen.PerformClick()
                                             ElseIf btnOK IsNot Nothing Then
                                                 m_answered.Add(f)
                                                 Boxes += 1
                                                 ' A box the import's worker shows runs on the worker's thread.
                                                 f.BeginInvoke(New MethodInvoker(AddressOf btnOK.PerformClick))
                                             End If
                                         Next
                                     End Sub
            m_timer.Start()
        End Sub

        Public Overrides Sub Dispose()
            m_timer.Dispose()
            MyBase.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub PipeImport_InsertsEachRowOfTheSheet()
        Dim strPipe As String = "IP" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim strFile As String = MakeWorkbook(".xls", {"No", "Pipe No", "Heat No", "Coil No", "Diameter", "Wall", "Length", "Remark", "Coating", "Driving Band", "Connote", "Mfg Date", "Mfg By"},
                                             {"1", strPipe & "A", "H-1", "C-1", "610", "12.7", "12", "first", "10", " y ", "CN-1", "2024-03-05", "Mill A"},
                                             {"2", strPipe & "B", "H-2", "C-2", "762", "14.3", "13.5", "", "11", "", "CN-2", "2024-03-06", "Mill B"})
        Using frm As New frmPipeImport(Guid.Empty), dlg As New Answerer(frm, strFile)
            frm.btnBrowse.PerformClick()
            Assert.Equal(strFile, frm.txtPath.Text)
            frm.btnImport.PerformClick()
            Assert.Equal("", frm.txtPath.Text)
            Assert.Equal(0, dlg.Boxes)
        End Using
        File.Delete(strFile)
        Dim drA As DataRow = clsDBPipe.GetDataTable(New SqlParameter() {New SqlParameter("@PipeNumber", strPipe & "A")}).Rows(0)
        Assert.Equal("H-1", drA("HeatNo"))
        Assert.Equal("610", drA("PipeDiameter"))
        Assert.Equal(True, drA("DrivingBands"))
        Assert.Equal("Mill A", drA("ManufacturedBy"))
        Dim drB As DataRow = clsDBPipe.GetDataTable(New SqlParameter() {New SqlParameter("@PipeNumber", strPipe & "B")}).Rows(0)
        Assert.Equal("13.5", drB("Length"))
        Assert.Equal(False, drB("DrivingBands"))
        Assert.Equal("CN-2", drB("ConnoteNo"))
    End Sub

    <Fact>
    Public Sub CutOffImport_StopsAtARowWithABadDate_WithAMessage()
        Dim strArea As String = ScheduleArea(3)
        ' Rows 1 to 5 of the sheet are its header rows; the piles start on row 6.
        Dim strFile As String = MakeWorkbook(".xlsx", {"Barge", "Pile", "TOP", "", "Type of Cut", "Actual Cut", "Plug Depth", "Remarks"}, Nothing, Nothing, Nothing, Nothing, Nothing,
                                             {strArea, "1", "2024-03-05", "", "F1", "0.85", "1.2", "level"},
                                             {strArea, "2", "not a date", "", "P", "0.5", "1.0", ""},
                                             {strArea, "3", "2024-03-07", "", "F", "0.4", "0.9", ""})
        Using frm As New frmPileCutOffSearch(Nothing), dlg As New Answerer(frm, strFile)
            StandInDb.BarButton(frm.UltraExplorerBar1, "Import Excel").PerformClick()
            ' The error of pile 2, then "Done".
            Assert.Equal(2, dlg.Boxes)
        End Using
        File.Delete(strFile)
        Dim dt As DataTable = clsDBPileCutOff.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strArea & "-1")})
        Assert.Equal("F1", dt.Rows(0)("TypeOfCut"))
        Assert.Equal(True, dt.Rows(0)("FinalCut"))
        Assert.Equal("0.85", dt.Rows(0)("ActualOffCutLength"))
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [PileCutOff] WHERE [PileNumber] IN (@P2, @P3)", New SqlParameter("@P2", strArea & "-2"), New SqlParameter("@P3", strArea & "-3"))))
    End Sub

    <Fact>
    Public Sub CutOffImport_ReimportedRow_UpdatesTheRemarks()
        Dim strArea As String = ScheduleArea(1)
        For Each strRemarks As String In {"level", "re-cut"}
            Dim strFile As String = MakeWorkbook(".xlsx", {"Barge", "Pile", "TOP", "", "Type of Cut", "Actual Cut", "Plug Depth", "Remarks"}, Nothing, Nothing, Nothing, Nothing, Nothing,
                                                 {strArea, "1", "2024-03-05", "", "F1", "0.85", "1.2", strRemarks})
            Using frm As New frmPileCutOffSearch(Nothing), dlg As New Answerer(frm, strFile)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Import Excel").PerformClick()
                ' "Done" only.
                Assert.Equal(1, dlg.Boxes)
            End Using
            File.Delete(strFile)
        Next
        Dim dt As DataTable = clsDBPileCutOff.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strArea & "-1")})
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("re-cut", dt.Rows(0)("Comment"))
    End Sub

    <Fact>
    Public Sub CleanOutImport_InsertsTheRowsOfScheduledPiles()
        Dim strArea As String = ScheduleArea(2)
        Dim strFile As String = MakeWorkbook(".xls", {"Prefix", "Infra File No", "Excel File No", "Pile Number", "Date Completed", "Plug Before", "Plug After", "", "Comment"}, Nothing, Nothing, Nothing, Nothing, Nothing,
                                             {strArea, "1", "", "", "2024-03-05", "3.1", "2.4", "", "clean"},
                                             {strArea, "2", "", "", "2024-03-06", "2.9", "2.2", "", ""},
                                             {strArea, "99", "", "", "2024-03-06", "1", "1", "", "not scheduled"})
        Using frm As New frmPileCleanOutSearch(Nothing), dlg As New Answerer(frm, strFile)
            StandInDb.BarButton(frm.UltraExplorerBar1, "Import Excel").PerformClick()
            Assert.Equal(1, dlg.Boxes)
        End Using
        File.Delete(strFile)
        Dim dt As DataTable = clsDBCleanOutBackfill.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strArea & "-1")})
        Assert.Equal("3.1", dt.Rows(0)("PlugDepthBefore"))
        Assert.Equal("clean", dt.Rows(0)("Comment"))
        Assert.Equal(New Date(2024, 3, 6), clsDBCleanOutBackfill.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strArea & "-2")}).Rows(0)("ProcessDate"))
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [CleanOutBackfill] WHERE [PileNumber] LIKE @Area", New SqlParameter("@Area", strArea & "-9%"))))
    End Sub

End Class
