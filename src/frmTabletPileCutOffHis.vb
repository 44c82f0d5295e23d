''' <summary>
''' Shows the cut-off records of one pile in a grid and lets the user edit or delete them from an
''' explorer bar. The pile number comes in through the constructor and is kept for the life of the
''' form, and every grid load and lookup filters by it. An edit opens a modal cut-off form. That
''' form is seeded with the pile's cut-off levels from the pile schedule and an expected off-cut
''' length from its installation record. The grid is reloaded after the dialog closes or after a
''' record is deleted.
''' </summary>
Public Class frmTabletPileCutOffHis

    ''' <summary>
    ''' Holds the edit form only while it is shown, because it is disposed as soon as the dialog
    ''' returns.
    ''' </summary>
    Private m_frm As Form
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' These three values are filled in during an Edit, just before the edit form is built, and are
    ''' passed to it as strings.
    ''' </summary>
    Private m_strCutOffLevelAboveSite As String
    Private m_strCutOffLevelAbovePlatform As String
    Private m_strExpectedLengthOffCut As String
    Public Sub New(ByVal strPileNo As String)
        InitializeComponent()
        m_strPileNo = strPileNo
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' An exception raised in any action below is caught at the end and shown to the user as a
        ' message.
        Try
            Select Case e.Item.Key
                Case "Edit"
                    ' Edit works on a single record, so it stops here if no row is active or more
                    ' than one row is selected.
                    If dgPileRecord.ActiveRow Is Nothing OrElse dgPileRecord.Selected.Rows.Count > 1 Then
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                        Return
                    End If
                    Dim objPileCutID As Guid = dgPileRecord.ActiveRow.Cells("PileCutOffID").Value
                    Dim objLocationID As Guid = New Guid(g_strCurrentLocationID)
                    Dim objData As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(objLocationID, m_strPileNo)
                    ' No installation record means the pile was never driven, and a record not
                    ' marked completed means driving is unfinished.
                    If objData.Rows.Count > 0 Then
                        Dim blnIsComplete As Boolean = CBool(objData.Rows(0)("IsCompleted"))
                        If Not blnIsComplete Then ' Not yet Complete install
                            clsGeneralMethods.ShowMsg("This pile has not been finished driving.")
                            Return
                        Else
                            'Get expected off-cut length
                            Try
                                ' The expected off-cut is pipe length minus driven length, so 12.5
                                ' minus 10.2 gives "2.3". If either value cannot be converted, the
                                ' field keeps whatever it held before.
                                Dim objPipeLength As Decimal = CDec(objData.Rows(0)("PipeLength"))
                                Dim objDrivenLength As Decimal = CDec(objData.Rows(0)("DrivenLength"))
                                m_strExpectedLengthOffCut = (objPipeLength - objDrivenLength).ToString
                            Catch ex As Exception
                            End Try

                            Dim arrParams(0) As SqlClient.SqlParameter
                            arrParams(0) = New SqlClient.SqlParameter("@PileNumber", m_strPileNo)
                            Dim objTable As DataTable = clsDBPileSchedule.GetDataTable(arrParams)
                            ' Appending an empty string turns a DBNull level into "" rather than
                            ' failing the conversion.
                            m_strCutOffLevelAboveSite = objTable.Rows(0)("PileCutOffLevel") & ""
                            m_strCutOffLevelAbovePlatform = objTable.Rows(0)("CutOffLevelAbovePlatform") & ""

                            m_frm = New frmTabletPileCutOff(objPileCutID, m_strPileNo, m_strCutOffLevelAboveSite, m_strCutOffLevelAbovePlatform, m_strExpectedLengthOffCut)
                            m_frm.ShowDialog()
                            ' ShowDialog returns once the edit form closes, and the form is then
                            ' disposed. LoadData shows any change it saved.
                            m_frm.Dispose()
                            LoadData()
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("This pile has not been driven.")
                    End If

                Case "Remove"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim objPileCutID As Guid = dgPileRecord.ActiveRow.Cells("PileCutOffID").Value
                            clsDBPileCutOff.Delete(objPileCutID)
                            clsGeneralMethods.SetDataMofified(True)
                            LoadData()
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub LoadData()
        Dim arrParams(0) As SqlClient.SqlParameter
        arrParams(0) = New SqlClient.SqlParameter("@PileNumber", m_strPileNo)
        Dim dtData As DataTable = clsDBPileCutOff.GetDataTable(arrParams)
        ' The grid is always rebound, so an empty result clears the rows shown.
        dgPileRecord.DataSource = dtData
        If dtData.Rows.Count > 0 Then
            ' The key columns stay in the data so Edit and Remove can read them from the active
            ' row, but they are hidden from view.
            dgPileRecord.DisplayLayout.Bands(0).Columns("PileCutOffID").Hidden = True
            dgPileRecord.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        End If
    End Sub

    Private Sub frmTabletPileCutOffHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The header labels come from the global current location and logon name, and they are set
        ' before the first load.
        lblLocation.Text = g_strCurrentLocationName & " Site"
        lblPileNo.Text = m_strPileNo
        lblUserName.Text = g_strLogonShortName

        LoadData()
    End Sub
End Class
