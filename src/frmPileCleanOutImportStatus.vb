' The form imports pile clean-out data from a spreadsheet on a background worker as soon as it
' loads, and it closes itself when that work finishes or is cancelled. The DoWork handler reads
' the first sheet and skips its first five rows. For each remaining row it resolves a full pile
' number, then either updates that pile's existing clean-out/backfill record or inserts a new one.
' The field m_strPileNo carries the current pile from the worker to the progress label and the
' error message.
Imports System.ComponentModel
Imports System.Data.SqlClient
Public Class frmPileCleanOutImportStatus
    ''' <summary>
    ''' Set once by the constructor and read only by DoWork as the spreadsheet to open.
    ''' </summary>
    Private _fileName As String = ""
    ''' <summary>
    ''' Empty until the first row with a resolvable pile; afterwards it holds the last pile number
    ''' looked up, even if that row was then skipped for a bad date.
    ''' </summary>
    Private m_strPileNo As String = ""
    'InfraFileNo		ExcelFileNo	Pile Number	Date Completed	Rig No	Concrete Batch Size
    Sub New(ByVal strFileName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._fileName = strFileName
    End Sub

    Private Sub InsertToDatabase()

    End Sub

    Private Sub frmPileCleanOutImportStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RunWorkerAsync throws if the worker is already running, so it is started only when idle.
        If bgWorkerImportData.IsBusy <> True Then
            bgWorkerImportData.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' CancelAsync only sets CancellationPending; the loop in DoWork checks it once per row, so
        ' at most the current row finishes before the import stops.
        bgWorkerImportData.CancelAsync()
        Me.Close()
    End Sub

    Private Sub bgWorkerImportData_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerImportData.DoWork
        'Columns to read from Excel
        'InfraFileNo		ExcelFileNo	Pile Number	Date Completed	Rig No	Concrete Batch Size	Total Length
        Dim ds As DataSet = clsGeneralMethods.ReadExcelIntoDataset(Me._fileName)
        ' With no sheet, or five rows or fewer, nothing is imported and the worker completes
        ' normally, which closes the form.
        If ds.Tables.Count > 0 Then
            Dim dtPiles As System.Data.DataTable = ds.Tables(0)
            If (dtPiles.Rows.Count > 5) Then
                Try
                    Dim strOldStreetName As String = ""
                    ' Rows 0 to 4 are treated as headers; data starts at index 5.
                    For i As Integer = 5 To dtPiles.Rows.Count - 1
                        Dim drPile As DataRow = Nothing
                        If bgWorkerImportData.CancellationPending = True Then
                            e.Cancel = True
                            Exit For
                        Else
                            drPile = dtPiles.Rows(i)

                            Dim strPrefix As String = drPile(0).ToString.Trim
                            Dim strInfraFileNo As String = drPile(1).ToString.Trim
                            ' A row is skipped only when both the prefix and file number cells are
                            ' blank; either one alone is enough to process it.
                            If strPrefix & strInfraFileNo <> "" Then

                                ' Only columns 0, 1, 4, 5, 6 and 8 are read.
                                Dim strProcessDate As String = drPile(4).ToString.Trim 'Date Completed

                                Dim strPlugDBefore As String = drPile(5).ToString.Trim 'Plug Depth (Tremie Plug) - Before
                                Dim strPlugDAfter As String = drPile(6).ToString.Trim 'Plug Depth (Tremie Plug) - After
                                Dim strComment As String = drPile(8).ToString.Trim 'Comment

                                ' Operator and rig number are never filled from the sheet, so both
                                ' are always saved as empty strings.
                                Dim strOperationName As String = "" 'Operator
                                Dim strDrillRigNo As String = "" 'Rig No.
                                Me.m_strPileNo = clsDBPileSchedule.GetFullPileNumber(strInfraFileNo, strPrefix)
                                ' Rows whose pile number cannot be resolved, or whose completion
                                ' date is not a valid date, are skipped without any message.
                                Dim dtProcessDate As Date
                                If Me.m_strPileNo <> String.Empty AndAlso Date.TryParse(strProcessDate, dtProcessDate) Then
                                    Dim parameters1(0) As SqlParameter
                                    parameters1(0) = New SqlParameter("@PileNumber", (Me.m_strPileNo))
                                    Dim dtCleanOutBackfill As DataTable = clsDBCleanOutBackfill.GetDataTable(parameters1)
                                    ' An existing record is found by pile number, and only the
                                    ' first match's ID is updated; with no match a record is
                                    ' inserted with the current location and the fixed value
                                    ' "Dry".
                                    If dtCleanOutBackfill.Rows.Count > 0 Then
                                        ' The cast requires the column to hold a Guid; any other
                                        ' value throws and ends the import through the catch
                                        ' below.
                                        Dim strID As Guid = DirectCast(dtCleanOutBackfill.Rows(0)("CleanOutBackfillID"), Guid)
                                        'update CleanOutBackfill base on PileNo
                                        Dim parameters As New List(Of SqlParameter)
                                        parameters.Add(New SqlParameter("@PileNumber", (Me.m_strPileNo)))
                                        parameters.Add(New SqlParameter("@PlugDepthBefore", (strPlugDBefore)))
                                        parameters.Add(New SqlParameter("@PlugDepthAfter", (strPlugDAfter)))
                                        parameters.Add(New SqlParameter("@Comment", (strComment)))
                                        parameters.Add(New SqlParameter("@OperatorName", (strOperationName)))
                                        parameters.Add(New SqlParameter("@DrillRigNo", (strDrillRigNo)))
                                        ' The date was checked above, so it parses here.
                                        parameters.Add(New SqlParameter("@ProcessDate", Date.Parse(strProcessDate)))
                                        parameters.Add(New SqlParameter("@ModifiedDate", Date.Now))
                                        clsDBCleanOutBackfill.Update(strID, parameters.ToArray())
                                    Else
                                        'insert new CleanOutBackfill record
                                        clsDBCleanOutBackfill.Insert(Me.m_strPileNo, New Guid(g_strCurrentLocationID), "", "", CDate(strProcessDate), strDrillRigNo, "Dry", strOperationName, Date.Now, Nothing, strPlugDBefore, strPlugDAfter, strComment)
                                    End If
                                End If
                            End If
                        End If
                        drPile = Nothing
                        ' With 20 rows, row 5 reports 5 * (100 / 20) = 25 and the last row (19)
                        ' reports 95, so the bar does not reach 100 before the form closes.
                        bgWorkerImportData.ReportProgress(Convert.ToInt32(i * (100 / dtPiles.Rows.Count)))
                    Next
                Catch ex As Exception
                    ' An exception ends all remaining rows; because it is caught here,
                    ' RunWorkerCompleted sees no error.
                    MessageBox.Show("Error in importing Pile " & Me.m_strPileNo & "." & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub bgWorkerImportData_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorkerImportData.ProgressChanged
        lblStatus.Text = "Importing pile: " & Me.m_strPileNo
        progressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub bgWorkerImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerImportData.RunWorkerCompleted
        ' Only exceptions outside the try, such as those from reading the spreadsheet, arrive
        ' here.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the input unchanged when it cannot be parsed as a decimal: "12.5" with "0.00" gives
    ''' "12.50", while "abc" stays "abc".
    ''' </summary>
    Private Function FormatDecimal(ByVal strValue As String, ByVal strFormat As String) As String
        Dim strResult As String = strValue
        Try
            strResult = Decimal.Parse(strValue).ToString(strFormat)
        Catch ex As Exception

        End Try
        Return strResult
    End Function

End Class
