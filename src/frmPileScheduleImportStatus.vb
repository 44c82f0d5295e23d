' Imports an Excel pile schedule into the database on a background worker while the form shows
' progress. Loading the form starts the worker, which reads the file into a DataSet and passes its
' first table to one of two import routines, chosen by the configured version. Each routine walks
' the data rows and reads cells by fixed column position. It normalises numeric cells to fixed
' decimals, then looks up active pile records: it updates only the columns whose text differs, or
' inserts a new record when none match. Per-row progress goes to the UI thread through
' ReportProgress. Completion, failure or the Cancel button closes the form.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frmPileScheduleImportStatus
    ''' <summary>
    ''' Set only by the constructor and read once by DoWork, so it must hold the path before the
    ''' form loads.
    ''' </summary>
    Private m_strFileName As String = ""
    ''' <summary>
    ''' Shared between threads: the worker writes the raw first-cell value of each row here, and the
    ''' UI-thread ProgressChanged handler reads it for the status label.
    ''' </summary>
    Private m_strPileNo As String = ""

    ''' <summary>
    ''' The file name is stored before Load fires, and Load starts the worker that reads it.
    ''' </summary>
    Public Sub New(ByVal strFileName As String)
        InitializeComponent()
        m_strFileName = strFileName
    End Sub

    Private Sub frmPileScheduleImportStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RunWorkerAsync throws InvalidOperationException if the worker is already running, so the
        ' IsBusy check keeps a repeated Load from failing.
        If bgWorkerImportData.IsBusy <> True Then
            ' Start the asynchronous operation.
            bgWorkerImportData.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Cancel the asynchronous operation.
        bgWorkerImportData.CancelAsync()
        ' CancelAsync only raises CancellationPending; the import loops check it at the start of
        ' the next row, so the current row's database work still finishes after the form starts
        ' closing.
        Me.Close()
    End Sub

    Private Sub bgWorkerImportData_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgWorkerImportData.DoWork
        ' Runs on the worker thread; any exception thrown here or in the import routines ends the
        ' work and arrives in RunWorkerCompleted as e.Error.
        Dim ds As DataSet = clsGeneralMethods.ReadExcelIntoDataset(m_strFileName)
        Dim dt As DataTable

        ' With no tables, nothing is imported; the worker completes normally and the completion
        ' handler closes the form.
        If ds.Tables.Count > 0 Then
            dt = ds.Tables(0)

            ' A version value that matches neither Case imports nothing and completes silently.
            Select Case g_DPSConfiguration.DPSVersionID
                Case DPSVersionSystem.Valbedex : ImportPileScheduleForValbedex(dt, e)
                Case DPSVersionSystem.LANLADOR : ImportPileScheduleForLANLADOR(dt, e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sheet layout for the Valbedex version: 21 fixed columns, data from the fourth row.
    ''' </summary>
    Private Sub ImportPileScheduleForValbedex(ByVal dt As DataTable, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' The first three rows (indexes 0 to 2) are never imported, so a sheet with three or fewer
        ' rows does nothing.
        If dt.Rows.Count > 3 Then
            Dim dr As DataRow
            Dim strPileNumber As String
            Dim strPredrillRequired As String
            Dim strPredrillDepth As String
            Dim strDrivingBands As String
            Dim strFixedFreeHead As String
            Dim strPileDiameter As String
            Dim strWallThickness As String
            Dim strEasting As String
            Dim strNorthing As String
            Dim strPilingPlatformLevel As String
            Dim strPileCutOffLevel As String
            Dim strPileEmbedment As String
            Dim strLevelAtUnderside As String
            Dim strCutOffLevelAbovePlattform As String
            Dim strVolume As String
            Dim strMinCoatingEmbedment As String
            Dim strMinBaseOfCoatingLevel As String
            Dim strTensionPlugLength As String
            Dim strRequiredTopOfSoilPlug As String
            Dim strTipElevation As String
            Dim strLength As String

            For i As Integer = 3 To dt.Rows.Count - 1
                ' Cancellation is checked once per row, before any database call, so a row is
                ' either fully processed or not touched.
                If bgWorkerImportData.CancellationPending Then
                    ' Indicate that the task was canceled.  
                    e.Cancel = True
                    Exit For
                Else
                    dr = dt.Rows.Item(i)

                    ' Cells are read by position 0 to 20; a table with fewer than 21 columns
                    ' throws here and the import stops with an error.
                    strPileNumber = dr.Item(0).ToString.Trim
                    strPredrillRequired = dr.Item(1).ToString.Trim
                    strPredrillDepth = dr.Item(2).ToString.Trim
                    strDrivingBands = dr.Item(3).ToString.Trim
                    strFixedFreeHead = dr.Item(4).ToString.Trim
                    strPileDiameter = dr.Item(5).ToString.Trim
                    strWallThickness = dr.Item(6).ToString.Trim
                    strEasting = dr.Item(7).ToString.Trim
                    strNorthing = dr.Item(8).ToString.Trim
                    ' FormatDecimal makes numeric text comparable with stored values, e.g. "12.5"
                    ' becomes "12.500" with N3, and Volume uses four decimals; non-numeric text
                    ' passes through unchanged.
                    strPilingPlatformLevel = FormatDecimal(dr.Item(9).ToString.Trim, "N3")
                    strPileCutOffLevel = FormatDecimal(dr.Item(10).ToString.Trim, "N3")
                    strPileEmbedment = FormatDecimal(dr.Item(11).ToString.Trim, "N3")
                    strLevelAtUnderside = FormatDecimal(dr.Item(12).ToString.Trim, "N3")
                    strCutOffLevelAbovePlattform = FormatDecimal(dr.Item(13).ToString.Trim, "N3")
                    strVolume = FormatDecimal(dr.Item(14).ToString.Trim, "N4")
                    strMinCoatingEmbedment = FormatDecimal(dr.Item(15).ToString.Trim, "N3")
                    strMinBaseOfCoatingLevel = FormatDecimal(dr.Item(16).ToString.Trim, "N3")
                    strTensionPlugLength = FormatDecimal(dr.Item(17).ToString.Trim, "N3")
                    strRequiredTopOfSoilPlug = FormatDecimal(dr.Item(18).ToString.Trim, "N3")
                    strTipElevation = FormatDecimal(dr.Item(19).ToString.Trim, "N3")
                    ' Length is kept as the trimmed cell text without decimal formatting, unlike
                    ' the level columns.
                    strLength = dr.Item(20).ToString.Trim

                    ' The raw sheet value is kept in m_strPileNo; strPileNumber may be replaced
                    ' below, so the lookup and update can use a different number than the insert.
                    m_strPileNo = strPileNumber
                    ' Only values with at least three hyphen parts are resolved: "A-P-17" gives
                    ' zone "A" and number "17", and the middle part is ignored. When
                    ' GetFullPileNumber returns Nothing, the raw value stays.
                    Dim strPileNumberArr() As String = m_strPileNo.Split("-"c)
                    If strPileNumberArr.Length > 2 Then
                        Dim zoneName As String = strPileNumberArr(0)
                        Dim intPileNumber As String = strPileNumberArr(2)
                        Dim strfullPileNumber As String = clsDBPileSchedule.GetFullPileNumber(intPileNumber, zoneName)
                        If strfullPileNumber Is Nothing = False Then
                            strPileNumber = strfullPileNumber
                        End If
                    End If

                    ' Rows with an empty first cell skip all database work but still report
                    ' progress.
                    If m_strPileNo <> String.Empty Then
                        'check if pile number is exists
                        Dim ppParams(1) As SqlClient.SqlParameter
                        ' The lookup is limited to active records matching the possibly resolved
                        ' pile number.
                        ppParams(0) = New SqlClient.SqlParameter("@IsActive", True)

                        ppParams(1) = New SqlClient.SqlParameter("@PileNumber", strPileNumber)

                        Dim dtValue As DataTable = clsDBPileSchedule.GetDataTable(ppParams)
                        ' Only the first matching record is updated here, whereas the other layout
                        ' updates every match. With no match, the insert uses the raw m_strPileNo
                        ' together with fixed arguments and the current time.
                        If dtValue.Rows.Count > 0 Then
                            'If pile number is already exist update data

                            Dim strPileID As Guid = dtValue.Rows(0).Item("PileID")
                            Dim PileScheduleParams As New List(Of SqlClient.SqlParameter)()

                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PileNumber", strPileNumber))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PredrillRequired", strPredrillRequired))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PredrillDepth", strPredrillDepth))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@DrivingBands", strDrivingBands))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@FixedFreeHead", strFixedFreeHead))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PileDiameter", strPileDiameter))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@WallThickness", strWallThickness))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@Easting", strEasting))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@Northing", strNorthing))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PilingPlatformLevel", strPilingPlatformLevel))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PileCutOffLevel", strPileCutOffLevel))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@PileEmbedment", strPileEmbedment))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@LevelAtUnderside", strLevelAtUnderside))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@CutOffLevelAbovePlatform", strCutOffLevelAbovePlattform))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@Volume", strVolume))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@MinCoatingEmbedment", strMinCoatingEmbedment))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@MinBaseOfCoatingLevel", strMinBaseOfCoatingLevel))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@TensionPlugLength", strTensionPlugLength))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@RequiredTopOfSoilPlug", strRequiredTopOfSoilPlug))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@TipElevation", strTipElevation))
                            PileScheduleParams.Add(New SqlClient.SqlParameter("@Length", strLength))

                            ' Walks backwards so RemoveAt does not shift the indexes still to be
                            ' visited. Each parameter name minus "@" must be a column of the
                            ' lookup result, or Item throws. A parameter is dropped when its text
                            ' equals the stored text, e.g. stored "12.500" against new "12.500",
                            ' so only changed columns remain.
                            For j As Integer = PileScheduleParams.Count - 1 To 0 Step -1
                                Dim param As SqlClient.SqlParameter = PileScheduleParams(j)
                                Dim strParamName As String = param.ParameterName.Replace("@", "")
                                If dtValue.Rows(0).Item(strParamName).ToString = param.Value.ToString Then
                                    PileScheduleParams.RemoveAt(j)
                                End If
                            Next
                            ' When every column matched, no update is sent and ModifiedDate is
                            ' left as it was.
                            If PileScheduleParams.Count > 0 Then
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@ModifiedDate", Date.Now))
                                clsDBPileSchedule.Update(strPileID, PileScheduleParams.ToArray)
                            End If
                        Else

                            ' If pile number is not exist insert the data into database
                            clsDBPileSchedule.InsertPileScheduleForValbeDex(m_strPileNo, strPredrillRequired, strPredrillDepth, strDrivingBands, strFixedFreeHead, strPileDiameter, strWallThickness, _
                                                                  strEasting, strNorthing, strPilingPlatformLevel, strPileCutOffLevel, strPileEmbedment, strLevelAtUnderside, strCutOffLevelAbovePlattform, strVolume, _
                                                                  strMinCoatingEmbedment, strMinBaseOfCoatingLevel, strTensionPlugLength, strRequiredTopOfSoilPlug, strTipElevation, strLength, _
                                                                  "12", Date.Now, Date.Now, True)

                        End If
                    End If
                    dr = Nothing
                    ' The percentage scales the row index by the total row count, including the
                    ' skipped header rows: with 50 rows, i = 3 gives 6 and the last row (i = 49)
                    ' gives 98, so the bar never reaches 100 inside the loop.
                    bgWorkerImportData.ReportProgress(Convert.ToInt32(i * (100 / dt.Rows.Count)))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sheet layout for the LANLADOR version: data from the second row, piles keyed by zone and
    ''' number.
    ''' </summary>
    Private Sub ImportPileScheduleForLANLADOR(ByVal dt As DataTable, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Only row 0 is skipped here, so any table with at least two rows is processed.
        If dt.Rows.Count > 1 Then
            Dim dr As DataRow
            Dim strPileNumber As String
            Dim strPileCapRef As String
            Dim strNoOfPiles As String
            Dim strPileReInfType As String
            Dim strAssumedTopOfPileRL As String
            Dim strNewPileLength As String
            Dim strProposedPileLength As String
            Dim strPilingPlatformLevel As String
            Dim strPileToeRL As String
            Dim strMaxTopOfPileRL As String
            Dim strPileLoad As String
            Dim strTargetDepth As String
            Dim strPileDiameter As String
            Dim strPileCutOffLevel As String
            Dim strLength As String
            Dim strPileLayoutDrawing As String
            Dim strZone As String

            For i As Integer = 1 To dt.Rows.Count - 1
                If bgWorkerImportData.CancellationPending Then
                    ' Indicate that the task was canceled.  
                    e.Cancel = True
                    Exit For
                Else
                    dr = dt.Rows.Item(i)

                    ' Columns 0 to 13 are read in order, then 16, 21 and 22; the columns between
                    ' are ignored. A table narrower than 23 columns throws on the last reads.
                    strPileNumber = dr.Item(0).ToString.Trim
                    strZone = dr.Item(1).ToString.Trim
                    strPileCapRef = dr.Item(2).ToString.Trim
                    strNoOfPiles = dr.Item(3).ToString.Trim
                    ' PileDiameter is stored as trimmed text without decimal formatting, so its
                    ' comparison with the stored value is exact text.
                    strPileDiameter = dr.Item(4).ToString.Trim
                    strPileReInfType = dr.Item(5).ToString.Trim
                    strAssumedTopOfPileRL = FormatDecimal(dr.Item(6).ToString.Trim, "N3")
                    strProposedPileLength = FormatDecimal(dr.Item(7).ToString.Trim, "N3")
                    strLength = FormatDecimal(dr.Item(8).ToString.Trim, "N3")
                    strPilingPlatformLevel = FormatDecimal(dr.Item(9).ToString.Trim, "N3")
                    strPileToeRL = FormatDecimal(dr.Item(10).ToString.Trim, "N3")
                    strPileCutOffLevel = FormatDecimal(dr.Item(11).ToString.Trim, "N3")
                    strMaxTopOfPileRL = FormatDecimal(dr.Item(12).ToString.Trim, "N3")
                    strNewPileLength = FormatDecimal(dr.Item(13).ToString.Trim, "N3")
                    strPileLoad = dr.Item(16).ToString.Trim
                    strTargetDepth = FormatDecimal(dr.Item(21).ToString.Trim, "N3")
                    strPileLayoutDrawing = dr.Item(22).ToString.Trim

                    ' Unlike the other layout, the pile number is not split or resolved; records
                    ' are found by zone plus the raw number.
                    m_strPileNo = strPileNumber

                    If m_strPileNo <> String.Empty Then
                        'check if pile number is exists
                        Dim ppParams(2) As SqlClient.SqlParameter
                        ppParams(0) = New SqlClient.SqlParameter("@IsActive", True)
                        ppParams(1) = New SqlClient.SqlParameter("@Zone", strZone)
                        ppParams(2) = New SqlClient.SqlParameter("@PileNumber", strPileNumber)

                        Dim dtValue As DataTable = clsDBPileSchedule.GetDataTable(ppParams)
                        ' Every active record matching zone and number is compared and updated on
                        ' its own, each with its own PileID.
                        If dtValue.Rows.Count > 0 Then
                            'If pile number is already exist update data
                            For Each row As DataRow In dtValue.Rows
                                Dim strPileID As Guid = row.Item("PileID")
                                Dim PileScheduleParams As New List(Of SqlClient.SqlParameter)()

                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileDiameter", strPileDiameter))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileCapRef", strPileCapRef))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@NoOfPiles", strNoOfPiles))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileReInfType", strPileReInfType))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@AssumedTopOfPileRL", strAssumedTopOfPileRL))
                                ' The parameter name, not the variable, decides the compared
                                ' column: this value is checked against and written to
                                ' ProposedPitchedLength.
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@ProposedPitchedLength", strProposedPileLength))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@Length", strLength))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PilingPlatformLevel", strPilingPlatformLevel))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileToeRL", strPileToeRL))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileCutOffLevel", strPileCutOffLevel))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@MaxTopPileRL", strMaxTopOfPileRL))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@NewPileLength", strNewPileLength))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileLoad", strPileLoad))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@TargetDepth", strTargetDepth))
                                PileScheduleParams.Add(New SqlClient.SqlParameter("@PileLayoutDrawing", strPileLayoutDrawing))

                                ' Same backwards diff as the other layout, compared against the
                                ' current matched row, so different matches may receive different
                                ' sets of changed columns.
                                For j As Integer = PileScheduleParams.Count - 1 To 0 Step -1
                                    Dim param As SqlClient.SqlParameter = PileScheduleParams(j)
                                    Dim strParamName As String = param.ParameterName.Replace("@", "")
                                    If row(strParamName).ToString = param.Value.ToString Then
                                        PileScheduleParams.RemoveAt(j)
                                    End If
                                Next

                                ' A ModifiedDate is added only when something differs, so
                                ' unchanged records keep their previous timestamp.
                                If PileScheduleParams.Count > 0 Then
                                    PileScheduleParams.Add(New SqlClient.SqlParameter("@ModifiedDate", Date.Now))
                                    clsDBPileSchedule.Update(strPileID, PileScheduleParams.ToArray)
                                End If
                            Next
                        Else
                            ' The insert receives the zone from the sheet and the current time in
                            ' two places, plus a fixed True.
                            clsDBPileSchedule.InsertPileScheduleForLANLADOR(m_strPileNo, strPileDiameter, strPilingPlatformLevel, strPileCutOffLevel, strLength, Date.Now, strZone, strPileCapRef, strNoOfPiles, strPileReInfType, _
                                                strAssumedTopOfPileRL, strProposedPileLength, strPileToeRL, strMaxTopOfPileRL, strNewPileLength, strPileLoad, strTargetDepth, strPileLayoutDrawing, Date.Now, True)
                        End If

                    End If
                    dr = Nothing
                    ' With 10 rows, i = 1 reports 10 and the last row (i = 9) reports 90.
                    bgWorkerImportData.ReportProgress(Convert.ToInt32(i * (100 / dt.Rows.Count)))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the label reads m_strPileNo when the event is handled; by then the
    ''' worker may already have moved to a later row than the one the percentage refers to.
    ''' </summary>
    Private Sub bgWorkerImportData_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgWorkerImportData.ProgressChanged
        lblStatus.Text = "Importing pile: " + m_strPileNo
        progressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub bgWorkerImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgWorkerImportData.RunWorkerCompleted
        ' The form closes the same way whether the import finished, was cancelled or failed; a
        ' failure is shown to the user first.
        If e.Error IsNot Nothing Then
            ' A cancelled run has no Error, so it closes without a message; database or file
            ' failures from DoWork show their message here.
            MessageBox.Show(e.Error.Message)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Parsing uses the current culture, and any failure returns the input unchanged: "3.14159"
    ''' with N3 gives "3.142", while "" or "n/a" comes back as is. Because N formats add group
    ''' separators, 1234.5 becomes "1,234.500" under an English culture.
    ''' </summary>
    Private Function FormatDecimal(ByVal strValue As String, ByVal strFormat As String) As String
        Dim strReturn As String = strValue
        Try
            strReturn = Decimal.Parse(strValue).ToString(strFormat)
        Catch ex As Exception
        End Try
        Return strReturn
    End Function

End Class
