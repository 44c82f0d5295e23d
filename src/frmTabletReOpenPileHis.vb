' Shows the installation records of one pile, whose number is given to the constructor, and lets
' the user edit, delete or close from an explorer bar. On load, the form fills its header labels
' from global settings and binds the grid through LoadData, which queries records by the stored
' pile number. Edit opens a driving checklist dialog for the chosen row. Both Edit and Remove call
' LoadData again afterwards, so the grid shows the database state once they finish.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmTabletReOpenPileHis
    ''' <summary>
    ''' Holds the checklist dialog only while it is shown. It is disposed as soon as ShowDialog
    ''' returns.
    ''' </summary>
    Private m_frm As Form
    ''' <summary>
    ''' Pile number set once by the constructor. Both the label and every LoadData query use it as
    ''' the filter.
    ''' </summary>
    Private m_strPileNo As String = ""
    Public Sub New(ByVal strPileNo As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strPileNo = strPileNo
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strKey As String = e.Item.Key
            Select Case strKey
                Case "Edit"
                    ' Edit works on a single record. It is refused when there is no active row or
                    ' when more than one row is selected.
                    If dgPileRecord.ActiveRow Is Nothing OrElse dgPileRecord.Selected.Rows.Count > 1 Then
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    Else
                        Dim strPileInstallationID As Guid = dgPileRecord.ActiveRow.Cells("PipeRecordID").Value
                        Dim strPipeNumber As String = dgPileRecord.ActiveRow.Cells("PipeNumber").Value
                        Dim strPileNumber As String = dgPileRecord.ActiveRow.Cells("PileNumber").Value
                        Dim strRigPlantNumber As String = dgPileRecord.ActiveRow.Cells("RigPlantNumber").Value
                        Dim strPlatformRL As String = dgPileRecord.ActiveRow.Cells("PlatformRL").Value
                        ' Defaults to "No". Only version 2 looks the value up in the pile
                        ' schedule, so every other version passes "No".
                        Dim strPredrillRequired As String = "No"

                        Select Case g_DPSConfiguration.DPSVersionID

                            Case DPS_VERSION.VERSION_2
                                Dim params(0) As SqlClient.SqlParameter
                                params(0) = New SqlClient.SqlParameter("@PileNumber", strPileNumber)
                                Dim dt As DataTable = clsDBPileSchedule.GetDataTable(params)
                                If dt.Rows.Count > 0 Then
                                    strPredrillRequired = dt.Rows(0).Item("PredrillRequired")
                                    ' A stored " yes " is kept as written, because the check only
                                    ' trims and uppercases. Any other value becomes "No", and so
                                    ' does a missing schedule row.
                                    If strPredrillRequired.Trim.ToUpper <> "YES" Then strPredrillRequired = "No"
                                End If
                        End Select

                        m_frm = New frmTabletDrivingCheckList(strPipeNumber, strPileNumber, strPileInstallationID, strPredrillRequired, strRigPlantNumber, strPlatformRL, True)
                        ' Finally disposes the dialog even if it throws. The grid is then reloaded
                        ' so edits made in the dialog appear.
                        Try
                            m_frm.ShowDialog()
                        Finally
                            m_frm.Dispose()
                        End Try
                        LoadData()
                    End If
                Case "Remove"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' With zero or one selected row, only the active row is deleted. With
                            ' several selected, each selected row is deleted and the active row is
                            ' skipped unless it is selected too.
                            If dgPileRecord.Selected.Rows.Count <= 1 Then
                                Dim strPileInstallationID As Guid = dgPileRecord.ActiveRow.Cells("PipeRecordID").Value
                                clsDBPileInstallationRecord.Delete(strPileInstallationID)
                                clsGeneralMethods.SetDataMofified(True)
                                LoadData()
                            Else
                                For Each row As UltraGridRow In dgPileRecord.Selected.Rows
                                    Dim strPileInstallationID As Guid = row.Cells("PipeRecordID").Value
                                    clsDBPileInstallationRecord.Delete(strPileInstallationID)
                                    clsGeneralMethods.SetDataMofified(True)
                                Next
                                LoadData()
                            End If
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            ' Any failure from a database call or a cell conversion ends up here as a message. The
            ' grid is not reloaded in that case.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub LoadData()
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@PileNumber", m_strPileNo)
        Dim dt As DataTable = clsDBPileInstallationRecord.GetDataTable(params)
        dgPileRecord.DataSource = dt
        ' Hides the ID columns after each rebind, which relies on the returned table containing
        ' both columns.
        dgPileRecord.DisplayLayout.Bands(0).Columns("PipeRecordID").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
    End Sub
    Private Sub frmTabletReOpenPileHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblLocation.Text = g_strCurrentLocationName & " Site"
        lblPileNo.Text = m_strPileNo
        lblUserName.Text = g_strLogonShortName
        LoadData()
    End Sub
End Class
