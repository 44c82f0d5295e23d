Imports System.Data.SqlClient

''' <summary>
''' Imports users from the first sheet of a workbook on a background worker and lists one status
''' line per row. Columns by position: user name, first name, last name, password, position. The
''' users get the current location and are active.
''' </summary>
Public Class frmUserImportStatus
    Private _fileName As String = ""

    Public Sub New(ByVal strFileName As String)
        InitializeComponent()
        _fileName = strFileName
    End Sub

    Private Sub frmUserImportStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not bgWorkerImportData.IsBusy Then
            bgWorkerImportData.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bgWorkerImportData.CancelAsync()
        Me.Close()
    End Sub

    Private Sub bgWorkerImportData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerImportData.DoWork
        Dim ds As DataSet = clsGeneralMethods.ReadExcelIntoDataset(_fileName)

        If ds.Tables.Count > 0 Then
            Dim dt As DataTable = ds.Tables(0)

            For i As Integer = 0 To dt.Rows.Count - 1
                If bgWorkerImportData.CancellationPending Then
                    e.Cancel = True
                    Exit For
                End If

                Dim dr As DataRow = dt.Rows(i)
                Dim strUserName As String = dr.Item(0).ToString().Trim()
                Dim strFirstName As String = dr.Item(1).ToString().Trim()
                Dim strLastName As String = dr.Item(2).ToString().Trim()
                Dim strPassword As String = dr.Item(3).ToString().Trim()
                Dim strPosition As String = dr.Item(4).ToString().Trim()
                Dim strStatus As String

                ' A row is refused for the same blank fields and duplicate user name as the
                ' user add screen refuses.
                If strUserName.Length = 0 Then
                    strStatus = "Row " & (i + 1) & ": Username is blank."
                ElseIf strPassword.Length = 0 Then
                    strStatus = strUserName & ": Password is blank."
                ElseIf strFirstName.Length = 0 Then
                    strStatus = strUserName & ": First Name is blank."
                ElseIf strLastName.Length = 0 Then
                    strStatus = strUserName & ": Last Name is blank."
                Else
                    Dim paramListQueryCheck(0) As SqlParameter
                    paramListQueryCheck(0) = New SqlParameter("@UserName", strUserName)
                    If clsDBUsers.GetDataTable(paramListQueryCheck).Rows.Count > 0 Then
                        strStatus = strUserName & ": This Username already exists."
                    Else
                        clsDBUsers.Insert(strUserName, strFirstName, strLastName, strPassword, New Guid(g_strCurrentLocationID), strPosition, True, Date.Now(), Nothing)
                        strStatus = strUserName & ": Inserted successfully."
                    End If
                End If

                bgWorkerImportData.ReportProgress(Convert.ToInt32((i + 1) * (100 / dt.Rows.Count)), strStatus)
            Next
        End If
    End Sub

    Private Sub bgWorkerImportData_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorkerImportData.ProgressChanged
        Me.lblStatus.Text = CStr(e.UserState)
        Me.lstStatus.Items.Add(e.UserState)
        Me.progressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub bgWorkerImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerImportData.RunWorkerCompleted
        ' The form stays open so the status list can be read; an error ends the list.
        If Me.IsDisposed Then Exit Sub
        If e.Error IsNot Nothing Then
            Me.lstStatus.Items.Add(e.Error.Message)
        End If
        Me.lblStatus.Text = "Done"
        Me.btnCancel.Text = "Close"
    End Sub
End Class
