''' <summary>
''' Keeps a pile number and data string given at construction and responds to explorer-bar item
''' clicks by item key. One item opens a modal schedule-import dialog; the other exports the grid to
''' a spreadsheet file the user picks, and only when the grid has rows. Errors from either action
''' are shown in message boxes instead of being passed on.
''' </summary>
Public Class frmiPilerView
    Dim frm As Form
    Dim m_strPileNumber As String = ""
    Dim m_striPilerData As String = ""

    Public Sub New(ByVal strPileNumber As String, ByVal striPilerData As String)

        ' This call is required by the designer.
        InitializeComponent()
        m_strPileNumber = strPileNumber
        m_striPilerData = striPilerData
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim id As Guid
            ' Keys must match the bar items' keys exactly, and a click on any other item does
            ' nothing.
            Select Case e.Item.Key
                Case "Import From Excel"

                    frm = New DigitalPilingSystem.frmPileScheduleImport(id)
                    frm.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' released here.
                    frm.Dispose()

                Case "Export Excel"
                    ' With an empty grid, the user gets a prompt and no save dialog opens.
                    If gridView.Rows.Count > 0 Then
                        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                        ' FilterIndex counts from 1, so 1 selects the xls entry.
                        SaveFileDialog1.FilterIndex = 1
                        SaveFileDialog1.RestoreDirectory = True

                        ' If the user cancels, no file is written.
                        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Dim strFileName As String = SaveFileDialog1.FileName
                            ExportToExcel(strFileName)
                        End If
                    Else
                        MessageBox.Show("There is no record on the grid view. Please do Search function first.", "Information")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ExportToExcel(ByVal strFileName As String)
        Dim tmpName As String
        tmpName = strFileName

        Try
            UltraGridExcelExporter1.Export(gridView, tmpName)
        Catch ioEx As IO.IOException
            If ioEx.Message.Contains("it is being used by another process.") Then
                '' The file is currently open.
            End If
            MsgBox(ioEx.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
