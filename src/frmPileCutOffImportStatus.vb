' Imports pile cut-off rows from a spreadsheet on a background worker while a progress bar and
' status label track it, then closes itself. The constructor stores the file path, Load starts the
' worker, and DoWork reads the first sheet, resolves each barge and pile pair to a full pile
' number, and inserts or updates a cut-off record keyed by that pile and its type of cut. The
' worker and the UI-thread ProgressChanged handler share m_strPileNo for the status text. Cancel
' requests a stop and closes at once; RunWorkerCompleted also closes the form.
Imports System.ComponentModel

Public Class frmPileCutOffImportStatus

    ''' <summary>
    ''' Set by the constructor before Load starts the worker, which reads it.
    ''' </summary>
    Dim _fileName As String = ""
    Sub New(ByVal strFileName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._fileName = strFileName
    End Sub

    Private Sub frmPileCutOffImportStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RunWorkerAsync throws if the worker is already running, so a repeated Load does not
        ' start a second import.
        If Not bgWorkerImportData.IsBusy Then
            bgWorkerImportData.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' CancelAsync only raises CancellationPending, which the loop checks at the top of each
        ' row, so a database write already under way still completes.
        Me.bgWorkerImportData.CancelAsync()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Written on the worker thread and read on the UI thread, so the status label can show a later
    ''' pile than the reported percentage.
    ''' </summary>
    Dim m_strPileNo As String = ""
    Private Sub bgWorkerImportData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerImportData.DoWork

        Dim ds As DataSet = clsGeneralMethods.ReadExcelIntoDataset(_fileName)
        If ds.Tables.Count > 0 Then
            Dim dt As DataTable = ds.Tables(0)
            ' The first five rows are skipped, so a sheet with five or fewer rows imports nothing.
            If dt.Rows.Count > 5 Then
                Try
                    For i = 5 To dt.Rows.Count - 1 Step 1

                        If Me.bgWorkerImportData.CancellationPending Then
                            e.Cancel = True
                            Exit For
                        End If

                        Dim row As DataRow = dt.Rows(i)
                        Dim strBargeNumber As String = row.Item(0).ToString.Trim
                        Dim strPileNumber As String = row.Item(1).ToString.Trim
                        ' The row is processed when either the barge or the pile cell is
                        ' non-empty.
                        If strBargeNumber & strPileNumber <> "" Then
                            Dim strTOP As String = row.Item(2).ToString.Trim
                            Dim strTypeOfCut As String = row.Item(4).ToString.Trim
                            Dim strActualCut As String = row.Item(5).ToString.Trim
                            Dim strPlugDepth As String = row.Item(6).ToString.Trim
                            Dim strRemarks As String = row.Item(7).ToString.Trim
                            Dim blnFinalCut As Boolean = False
                            ' Any "F" anywhere in the type of cut marks a final cut, such as "F"
                            ' or "2F".
                            If strTypeOfCut.Contains("F") Then
                                blnFinalCut = True
                            End If
                            m_strPileNo = clsDBPileSchedule.GetFullPileNumber(strPileNumber, strBargeNumber)
                            ' An empty result means no matching pile; the row is skipped but still
                            ' counts toward progress.
                            If m_strPileNo <> String.Empty Then
                                Dim paramStc As New List(Of SqlClient.SqlParameter)
                                paramStc.Add(New SqlClient.SqlParameter("@PileNumber", m_strPileNo))
                                paramStc.Add(New SqlClient.SqlParameter("@TypeOfCut", strTypeOfCut))
                                Dim dtPileCutOff As DataTable = clsDBPileCutOff.GetDataTable(paramStc.ToArray)
                                ' No existing record for this pile and type of cut means an
                                ' insert; otherwise the first match is updated.
                                If dtPileCutOff.Rows.Count = 0 Then
                                    ' CDate throws on text that is not a date, which jumps to the
                                    ' Catch and ends the whole import.
                                    clsDBPileCutOff.Insert(New Guid(g_strCurrentLocationID), m_strPileNo, "", "", True, _
                                                           "", strActualCut, True, True, "", CDate(strTOP), _
                                                           Date.Now, Nothing, strTypeOfCut, blnFinalCut, strPlugDepth, strRemarks)
                                Else
                                    Dim pileCutOffID As Guid = dtPileCutOff.Rows(0).Item("PileCutOffID")
                                    Dim param As New List(Of SqlClient.SqlParameter)
                                    param.Add(New SqlClient.SqlParameter("@LocationID", New Guid(g_strCurrentLocationID)))
                                    param.Add(New SqlClient.SqlParameter("@ActualOffCutLength", strActualCut))
                                    param.Add(New SqlClient.SqlParameter("@TypeOfCut", strTypeOfCut))
                                    param.Add(New SqlClient.SqlParameter("@FinalCut", blnFinalCut))
                                    param.Add(New SqlClient.SqlParameter("@CutOffDate", Date.Parse(strTOP)))
                                    param.Add(New SqlClient.SqlParameter("@PlugDepthFromTOL", strPlugDepth))
                                    param.Add(New SqlClient.SqlParameter("@Comment", strRemarks))
                                    param.Add(New SqlClient.SqlParameter("@ModifiedDate", Date.Now))
                                    clsDBPileCutOff.Update(pileCutOffID, param.ToArray)
                                End If

                            End If
                        End If
                        row = Nothing
                        ' With 105 rows, the last index 104 gives 104 * (100 / 105) = 99.05,
                        ' rounded to 99.
                        bgWorkerImportData.ReportProgress(Convert.ToInt32(i * (100 / dt.Rows.Count)))
                    Next
                Catch ex As Exception
                    ' If the failing row never resolved a pile, the message names the previous
                    ' row's pile.
                    MessageBox.Show("Error in importing Pile " & m_strPileNo & "." & ex.Message)
                End Try
            End If
        End If

    End Sub

    Private Sub bgWorkerImportData_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorkerImportData.ProgressChanged
        Me.lblStatus.Text = "Importing pile: " & m_strPileNo
        progressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Exceptions inside the Try are handled in DoWork, so e.Error covers only failures outside it,
    ''' such as reading the spreadsheet.
    ''' </summary>
    Private Sub bgWorkerImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerImportData.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the input unchanged when it does not parse as a decimal; "12.5" with format "0.00"
    ''' gives "12.50".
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
