''' <summary>
''' Lists pile installation records for the current location in a grid, filtered by pile number and,
''' when the date box is ticked, by a date range. The search button fills the grid, and the explorer
''' bar's Remove item deletes the active or selected records by their hidden PipeRecordID, then
''' reruns the search so the grid shows the change and marks the data as modified. In tablet mode,
''' clicking the pile number box opens an on-screen keypad. GetReport copies a result table into the
''' typed report dataset.
''' </summary>
Public Class frmPileInsllRecordList
    ''' <summary>
    ''' Set from the constructor argument.
    ''' </summary>
    Private m_formParent As Form = Nothing
    Private m_frm As Form

    Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "View Report"


                Case "Remove"
                    ' An active row is required even when several rows are selected.
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", _
                                   "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            ' With zero or one selected rows, the active row is deleted rather
                            ' than the selection.
                            If dgPileRecord.Selected.Rows.Count <= 1 Then
                                ' A DBNull or non-Guid cell makes this cast throw, which the Catch
                                ' below reports as a message.
                                Dim PipeRecordID = CType(dgPileRecord.ActiveRow.Cells("PipeRecordID").Value, Guid)
                                clsDBPileInstallationRecord.Delete(PipeRecordID)

                                ' The sender and args are not read by the search handler, so
                                ' passing Nothing simply reruns the query with the current
                                ' filters.
                                btnSearch_Click(Nothing, Nothing)
                            Else
                                ' Every selected row is deleted first and the grid is rebound only
                                ' once, after the loop, because rebinding replaces the rows being
                                ' iterated.
                                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dgPileRecord.Selected.Rows
                                    Dim PipeRecordID = CType(row.Cells("PipeRecordID").Value, Guid)
                                    clsDBPileInstallationRecord.Delete(PipeRecordID)
                                Next
                                btnSearch_Click(Nothing, Nothing)
                            End If
                            ' Reached only after a confirmed delete.
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            ' Any failure from the delete or the refresh is shown to the user rather than thrown.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Throws a FormatException if the global location ID is not a valid GUID string.
        Dim locationid As New Guid(g_strCurrentLocationID)

        Dim pileno As String = txtPileNumber.Text.Trim

        Dim dt As DataTable

        If chkStartDate.Checked Then
            ' Converting through the short date string drops the time of day, so the start is
            ' midnight.
            Dim startdate As DateTime = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
            Dim enddate As DateTime = DateTime.Parse(dtpEndDate.Value.ToShortDateString)

            ' The end is pushed to 23:59:59 so the whole end day is included; an end picked at
            ' 14:30 becomes 23:59:59 that same day.
            enddate = enddate.AddHours(23)
            enddate = enddate.AddMinutes(59)
            enddate = enddate.AddSeconds(59)
            dt = clsDBPileInstallationRecord.GetPileInstallationRecord(locationid, pileno, startdate, enddate)
        Else
            ' No date filter applies when the box is unticked.
            dt = clsDBPileInstallationRecord.GetPileInstallationRecord(locationid, pileno)
        End If
        dgPileRecord.DataSource = dt

        ' The ID column stays in the data for Remove but is hidden from view; it must exist in the
        ' returned table or this lookup throws.
        dgPileRecord.DisplayLayout.Bands(0).Columns("PipeRecordID").Hidden = True

    End Sub

    Private Sub frmPileInsllRecordList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblLocation.Text = g_strCurrentLocationName
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartDate.CheckedChanged
        ' The pickers are enabled only while the date filter will actually be used by the search.
        dtpStartDate.Enabled = (chkStartDate.Checked)
        dtpEndDate.Enabled = (chkStartDate.Checked)
    End Sub

    ''' <summary>
    ''' Returns an empty dataset for a null or empty table; otherwise every source row must carry
    ''' all sixteen named columns.
    ''' </summary>
    Private Function GetReport(ByVal dtSource As DataTable) As dsPileInstallationRecord
        Dim objDS As New dsPileInstallationRecord

        If dtSource IsNot Nothing AndAlso dtSource.Rows.Count > 0 Then
            For Each drSource As DataRow In dtSource.Rows

                With drSource
                    Dim objRow As dsPileInstallationRecord.PileInstallationRecordRow = objDS.PileInstallationRecord.NewPileInstallationRecordRow
                    objRow("PipeNumber") = .Item("PipeNumber")
                    objRow("PileNumber") = .Item("PileNumber")
                    objRow("PipeDiameter") = .Item("PipeDiameter")
                    objRow("WallThickness") = .Item("WallThickness")
                    objRow("Length") = .Item("Length")
                    objRow("CoatingLength") = .Item("CoatingLength")
                    objRow("DrivingBands") = .Item("DrivingBands")
                    objRow("HammerDrop") = .Item("HammerDrop")
                    objRow("FinalSet") = .Item("FinalSet")
                    objRow("VerticalityX") = .Item("VerticalityX")
                    objRow("PipeOffsetX") = .Item("PipeOffsetX")
                    objRow("PipeOffsetY") = .Item("PipeOffsetY")
                    objRow("DrivenLength") = .Item("DrivenLength")
                    objRow("RigPlantNumber") = .Item("RigPlantNumber")
                    objRow("RigSerialNumber") = .Item("RigSerialNumber")
                    objRow("Comment") = .Item("Comment")
                    objDS.PileInstallationRecord.AddPileInstallationRecordRow(objRow)
                End With
            Next
        End If
        Return objDS
    End Function

    Private Sub txtPileNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPileNumber.Click

        ' Outside tablet mode the box is typed into normally.
        If g_ApplicationMode = ApplicationMode.Tablet Then
            Dim frmKeyPad As New frmKeypadAlpha("Enter Pile #:")
            Try
                frmKeyPad.Value = txtPileNumber.Text
                ' The text changes only on OK; a cancelled keypad leaves the previous value.
                If frmKeyPad.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtPileNumber.Text = frmKeyPad.Value
                End If
            Finally
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                If frmKeyPad IsNot Nothing Then
                    frmKeyPad.Dispose()
                End If
            End Try


        End If
    End Sub
End Class
