' Lists the clean-out and backfill records for a single pile in a grid, and lets the user edit a
' record, delete one, or close the form from explorer bar items. On load, labels are filled from
' global session values and LoadData queries the records by pile number. Before editing,
' DoCleanOut checks that the pile has been driven, reads its schedule, derives a specified length,
' and opens frmTabletPileCleanout modally. The grid is reloaded after each edit or delete.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Public Class frmTabletPileCleanOutHis

    ''' <summary>
    ''' Holds the detail form only while it is open; it is disposed and cleared once the dialog
    ''' returns.
    ''' </summary>
    Private m_frm As Form
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' Set in DoCleanOut just before the detail form opens, together with the depth below, and
    ''' passed to that form.
    ''' </summary>
    Private m_decSpecifiedLength As Decimal
    Private m_decDepthToSoilPlug As Decimal

    Public Sub New(ByVal strPileNo As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strPileNo = strPileNo
    End Sub


    ''' <summary>
    ''' Edit needs an active row and at most one selected row. Remove needs only an active row and a
    ''' Yes confirmation. Any exception, including a failed Guid cast or a DoCleanOut error, is
    ''' shown as a message.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim guidID As Guid
            Dim oGuidID As Guid
            Select Case e.Item.Key
                Case "Edit"
                    If dgPileRecord.ActiveRow IsNot Nothing AndAlso dgPileRecord.Selected.Rows.Count <= 1 Then
                        ' The cell value is cast straight to Guid, so the bound table must contain
                        ' a CleanOutBackfillID column holding Guid values.
                        guidID = CType(dgPileRecord.ActiveRow.Cells("CleanOutBackfillID").Value, Guid)
                        DoCleanOut(guidID)
                        ' Reloads the grid so that changes saved in the modal form appear.
                        LoadData()
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Remove"
                    If dgPileRecord.ActiveRow IsNot Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", "Confirm...", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                            oGuidID = CType(dgPileRecord.ActiveRow.Cells("CleanOutBackfillID").Value, Guid)
                            clsDBCleanOutBackfill.Delete(oGuidID)

                            ' Sets the shared modified flag, because the delete changes stored
                            ' data outside this form.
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
        Dim dt As DataTable
        Dim Param(0) As SqlParameter
        Param(0) = New SqlParameter("@PileNumber", m_strPileNo)

        dt = clsDBCleanOutBackfill.GetDataTable(Param)
        dgPileRecord.DataSource = dt
        ' Hides the first column of the first band of the freshly bound table.
        dgPileRecord.DisplayLayout.Bands(0).Columns(0).Hidden = True
    End Sub

    Private Sub frmTabletPileCleanOutHis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblLocation.Text = g_strCurrentLocationName & " Site"
        lblPileNo.Text = m_strPileNo
        lblUserName.Text = g_strLogonShortName

        LoadData()
    End Sub

    Private Sub DoCleanOut(ByVal guidID As Guid)
        Dim dtPile As DataTable
        ' Throws if the global location ID is not a valid Guid string. The caller's Try block
        ' reports it.
        Dim guidLocationID As New Guid(g_strCurrentLocationID)
        Dim bIsCompleted As Boolean
        Dim drPileSchedule As DataRow
        Dim dtPileSchedule As DataTable
        Dim decPileCo As Decimal
        Dim decTensionPlugLength As Decimal
        Dim decPilingPlatformLevel As Decimal


        If m_strPileNo.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please select a Pile record.")
            Exit Sub
        End If


        dtPile = clsDBPileInstallationRecord.GetPileInstallationRecord(guidLocationID, m_strPileNo)
        ' A missing installation record and an incomplete one give the same "not been driven"
        ' message.
        If dtPile.Rows.Count > 0 Then
            bIsCompleted = CBool(dtPile.Rows(0)("IsCompleted"))
            If bIsCompleted = True Then

                'Pile has been driven.
                m_decDepthToSoilPlug = CType(dtPile.Rows(0)("DepthToTopOfSoil"), Decimal)


                ' Get other Pile Specifications
                Dim param(0) As SqlParameter
                param(0) = New SqlParameter("@PileNumber", m_strPileNo)
                dtPileSchedule = clsDBPileSchedule.GetDataTable(param)
                If dtPileSchedule.Rows.Count > 0 Then
                    drPileSchedule = dtPileSchedule.Rows(0)
                    decPileCo = CType(drPileSchedule("PileCutOffLevel"), Decimal)
                    decTensionPlugLength = CType(drPileSchedule("TensionPlugLength"), Decimal)
                    decPilingPlatformLevel = CType(drPileSchedule("PilingPlatformLevel"), Decimal)

                    ' Cut-off level less tension plug length, minus platform level less soil-plug
                    ' depth. For example, with cut-off 10, plug 1, platform 5 and depth 2, the
                    ' result is (10 − 1) − (5 − 2) = 6.
                    m_decSpecifiedLength = (decPileCo - decTensionPlugLength) - (decPilingPlatformLevel - m_decDepthToSoilPlug)

                    m_frm = New frmTabletPileCleanout(guidID, m_strPileNo, m_decSpecifiedLength, m_decDepthToSoilPlug)
                    ' ShowDialog blocks until the detail form closes, so Dispose runs only after
                    ' the user is finished with it.
                    m_frm.ShowDialog()
                    m_frm.Dispose()
                    m_frm = Nothing

                    drPileSchedule = Nothing
                Else
                    'There is no record of this Pile in the Pile schedule
                    clsGeneralMethods.ShowMsg("There is no record of this Pile in the Pile Schedule")
                End If
            Else
                clsGeneralMethods.ShowMsg("This pile has not been driven.")
            End If
        Else
            clsGeneralMethods.ShowMsg("This pile has not been driven.")
        End If

    End Sub

End Class
