' Imports one spreadsheet of pipe records into the database on a background worker while the form
' shows progress. Loading the form starts the worker, which reads the file named in the
' constructor and then, row by row, updates the pipe with a matching pipe number or inserts a new
' one. The worker passes the current pipe number to the UI through a shared field and reports a
' percentage after each row. Completion, whether normal, cancelled or failed, closes the form, and
' a failure also shows its message first.
Imports System.Data.SqlClient

Public Class frmPipeImportStatus
    Private _fileName As String = ""
    ''' <summary>
    ''' Written on the worker thread for each row and read by the progress handler on the UI thread,
    ''' so the label shows whichever pipe number is held when that handler runs.
    ''' </summary>
    Private _pipeNo As String = ""

    Public Sub New(ByVal strFileName As String)
        InitializeComponent()
        _fileName = strFileName
    End Sub

    Private Sub InsertToDatabase()

    End Sub

    Private Sub frmPipeImportStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The guard keeps a second Load from calling RunWorkerAsync while a run is active, which
        ' would throw.
        If Not bgWorkerImportData.IsBusy Then
            bgWorkerImportData.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' CancelAsync only sets a request, and DoWork checks it at the start of each row, so the
        ' row already in progress finishes its database write.
        bgWorkerImportData.CancelAsync()
        Me.Close()
    End Sub

    Private Sub bgWorkerImportData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerImportData.DoWork
        Dim ds As DataSet = clsGeneralMethods.ReadExcelIntoDataset(_fileName)

        ' If the file yields no tables or the first table has no rows, nothing is written and the
        ' worker completes at once, which closes the form.
        If ds.Tables.Count > 0 Then
            Dim dt As DataTable = ds.Tables(0)

            If dt.Rows.Count > 0 Then
                'loop thru each row and insert into db
                For i As Integer = 0 To dt.Rows.Count - 1
                    'Check for the cancellation...
                    If bgWorkerImportData.CancellationPending Then
                        e.Cancel = True
                        Exit For
                    End If

                    Dim dr As DataRow = dt.Rows(i)

                    ' Columns are read by position from 1 to 12, and column 0 is not read.
                    Dim pipeNo As String = dr.Item(1).ToString()
                    Dim heatNo As String = dr.Item(2).ToString()
                    Dim coilNo As String = dr.Item(3).ToString()
                    Dim pipeDiameter As String = dr.Item(4).ToString()
                    Dim wallThickness As String = dr.Item(5).ToString()
                    Dim length As String = dr.Item(6).ToString()
                    Dim remark As String = dr.Item(7).ToString()
                    Dim coatingLength As String = dr.Item(8).ToString()
                    Dim drivingBand As String = dr.Item(9).ToString()
                    Dim connoteNo As String = dr.Item(10).ToString()
                    Dim mfgDate As String = dr.Item(11).ToString()
                    Dim manufacturedBy As String = dr.Item(12).ToString()

                    Dim drivingBands As Boolean = False
                    ' Only the value Y, in either case and with any surrounding spaces, sets
                    ' driving bands; blank or any other value gives False.
                    If drivingBand.ToUpper().Trim() = "Y" Then
                        drivingBands = True
                    End If

                    Me._pipeNo = pipeNo

                    'check whether pipe exists in db, else insert a new one
                    Dim pParameters(0) As SqlParameter
                    pParameters(0) = New SqlParameter("@PipeNumber", pipeNo)

                    ' The lookup by pipe number decides between the update path and the insert
                    ' path.
                    Dim dtPipe As DataTable = clsDBPipe.GetDataTable(pParameters)

                    If dtPipe.Rows.Count > 0 Then
                        ' When several rows match, only the first row's PipeID is updated.
                        Dim pipeID As Guid = CType(dtPipe.Rows(0)("PipeID"), Guid)

                        Dim pipeParameters As List(Of SqlParameter) = New List(Of SqlParameter)

                        pipeParameters.Add(New SqlParameter("@PipeNumber", pipeNo))
                        pipeParameters.Add(New SqlParameter("@ConnoteNo", connoteNo))
                        pipeParameters.Add(New SqlParameter("@HeatNo", heatNo))
                        pipeParameters.Add(New SqlParameter("@CoilNo", coilNo))
                        pipeParameters.Add(New SqlParameter("@PipeDiameter", pipeDiameter))
                        pipeParameters.Add(New SqlParameter("@WallThickness", wallThickness))
                        pipeParameters.Add(New SqlParameter("@Length", length))
                        pipeParameters.Add(New SqlParameter("@Remark", remark))
                        pipeParameters.Add(New SqlParameter("@CoatingLength", coatingLength))
                        pipeParameters.Add(New SqlParameter("@DrivingBands", drivingBands))
                        pipeParameters.Add(New SqlParameter("@ProductionDate", mfgDate))
                        pipeParameters.Add(New SqlParameter("@ManufacturedBy", manufacturedBy))
                        ' The update stamps the current local time as the modified date.
                        pipeParameters.Add(New SqlParameter("@ModifiedDate", DateTime.Now()))

                        Call clsDBPipe.Update(pipeID, pipeParameters.ToArray())
                    Else
                        Call clsDBPipe.Insert(pipeNo,
                                              connoteNo,
                                              heatNo,
                                              coilNo,
                                              pipeDiameter,
                                              wallThickness,
                                              length,
                                              remark,
                                              coatingLength,
                                              drivingBands,
                                              mfgDate,
                                              manufacturedBy,
                                              DateTime.Now(),
                                              Nothing)
                    End If

                    ' The percentage comes from the index before the row, so with 4 rows it
                    ' reports 0, 25, 50 and 75; for 3 rows, i = 2 gives 2 * 33.33 = 66.67, which
                    ' is rounded to 67.
                    bgWorkerImportData.ReportProgress(Convert.ToInt32(i * (100 / dt.Rows.Count)))
                Next
            End If
        End If
    End Sub

    Private Sub bgWorkerImportData_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorkerImportData.ProgressChanged
        Me.lblStatus.Text = "Importing pipe: " + Me._pipeNo
        Me.progressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub bgWorkerImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerImportData.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here as e.Error, and the form closes after the
        ' message whether or not an error occurred.
        If e.Error IsNot Nothing Then
            MessageBox.Show("The import did not complete: " + e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Close()
    End Sub
End Class
