' Lets a tablet user find non-conformance records by pile number in a grid, and add, edit or
' delete them from an explorer bar. LoadData is the single path that fills the grid: it reads the
' trimmed pile box, queries clsDBNonConformance and hides the id columns. It runs after every
' search click, add, edit or delete, so the grid reflects the database after each change. Add and
' edit open frmTabletNCR modally through the shared m_form field, and edit and delete find their
' record through the grid's hidden NCRID cells. Clicking the pile box opens a picker that only
' fills the box, so the user still presses search.
#Region "Imports"
Imports System.Data.SqlClient
#End Region

Public Class frmTabletNCRSearch
#Region "Declarations"
    Private m_formParent As Form = Nothing
    ''' <summary>
    ''' Holds whichever frmTabletNCR editor is open; it is disposed as soon as ShowDialog returns,
    ''' because a modally shown form is not disposed when it closes.
    ''' </summary>
    Private m_form As Form
#End Region

    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        m_formParent = frm
    End Sub

    '========================================================================
    ' Name:         UltraExplorerBar1_ItemClick
    ' Type:         Sub
    '
    ' Description:  Processing add, edit, remove and change state
    '========================================================================
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Const strMsgBoxTitle As String = "Confirm..."
            Dim lngNCRID As Guid
            Dim lngDeletedNCRID As Guid
            Dim dgRowAux As Infragistics.Win.UltraWinGrid.UltraGridRow

            ' Any exception in these branches lands in the catch below and is shown as a message;
            ' in a multi-row delete, records removed before the failure stay removed and the
            ' reload is skipped.
            Select Case e.Item.Key
                Case "Add"
                    ' The editor gets the pile number currently typed in the search box, so a new
                    ' record starts with the pile being searched.
                    m_form = New frmTabletNCR(lngNCRID, txtPileNumber.Text.Trim, False)
                    m_form.ShowDialog()
                    m_form.Dispose()

                    LoadData()

                Case "Edit"
                    ' Needs an active row and no more than one selected row; with several rows
                    ' selected the user is asked to choose a record instead.
                    If Not dgPileRecord.ActiveRow Is Nothing AndAlso dgPileRecord.Selected.Rows.Count <= 1 Then
                        lngNCRID = dgPileRecord.ActiveRow.Cells("NCRID").Value
                        Dim strPileNumber As String = dgPileRecord.ActiveRow.Cells("PileNumber").Value

                        m_form = New frmTabletNCR(lngNCRID, strPileNumber, False)
                        m_form.ShowDialog()
                        m_form.Dispose()

                        LoadData()
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If

                Case "Remove"
                    If Not dgPileRecord.ActiveRow Is Nothing Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to delete this record?", strMsgBoxTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                            ' One or no selected row deletes the active row; otherwise every
                            ' selected row is deleted, e.g. three selected rows give three Delete
                            ' calls followed by a single reload.
                            If dgPileRecord.Selected.Rows.Count <= 1 Then
                                lngDeletedNCRID = dgPileRecord.ActiveRow.Cells("NCRID").Value

                                clsDBNonConformance.Delete(lngDeletedNCRID)

                                LoadData()
                            Else
                                For Each dgRowAux In dgPileRecord.Selected.Rows
                                    lngDeletedNCRID = dgRowAux.Cells("NCRID").Value

                                    clsDBNonConformance.Delete(lngDeletedNCRID)
                                Next

                                LoadData()
                            End If

                            ' Set only after the user confirmed with Yes, whichever delete path
                            ' ran.
                            clsGeneralMethods.SetDataMofified(True)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If

                Case "Close"
                    ' Setting DialogResult on a modally shown form closes it and returns Cancel to
                    ' the caller.
                    DialogResult = Windows.Forms.DialogResult.Cancel
            End Select

        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try

    End Sub

    '========================================================================
    ' Name:         btnSearch_Click
    ' Type:         Sub
    '
    ' Description:  search button click
    '========================================================================
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadData()
    End Sub

    '========================================================================
    ' Name:         frmTabletNCRSearch_Load
    ' Type:         Sub
    '
    ' Description:  form load
    '========================================================================
    Private Sub frmTabletNCRSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objExcept As Exception

        Try

            lblLocation.Text = g_strCurrentLocationName & " Site"
            lblUserName.Text = g_strLogonShortName

        Catch objExcept
            clsGeneralMethods.ShowMsg(objExcept.Message)
        End Try

    End Sub

    '========================================================================
    ' Name:         txtPileNumber_Click
    ' Type:         Sub
    '
    ' Description:  display pile list and provide choosing condition
    '========================================================================
    Private Sub txtPileNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPileNumber.Click
        Using frmTabletPileList As New frmTabletPileList()
            ' Only an OK result copies the chosen pile into the box; the search does not run until
            ' the search button is pressed.
            If frmTabletPileList.ShowDialog = Windows.Forms.DialogResult.OK Then _
                txtPileNumber.Text = frmTabletPileList.PileNumber
        End Using

    End Sub

    '========================================================================
    ' Name:         btnSearch_EnabledChanged
    ' Type:         Sub
    '
    ' Description:  change btnSearch back color when enable or disable
    '========================================================================
    Private Sub btnSearch_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.EnabledChanged
        If btnSearch.Enabled Then
            btnSearch.BackColor = SystemColors.Highlight
        Else
            btnSearch.BackColor = SystemColors.Control
        End If
    End Sub

    '========================================================================
    ' Name:         LoadData
    ' Type:         Sub
    '
    ' Description:  Show record when load the form
    '========================================================================
    Private Sub LoadData()
        Dim dtLocal As DataTable
        Dim strPileNumber As String = txtPileNumber.Text.Trim
        ' The trimmed box text is always sent, even when empty, as the only filter parameter.
        Dim objParameter() As SqlParameter = _
            {New SqlParameter("@PileNumber", strPileNumber)}

        dtLocal = clsDBNonConformance.GetDataTable(objParameter)

        dgPileRecord.DataSource = dtLocal
        ' NCRID and LocationID stay in the bound table but are hidden from view; Edit and Remove
        ' read NCRID from these hidden cells.
        dgPileRecord.DisplayLayout.Bands(0).Columns.Item("NCRID").Hidden = True
        dgPileRecord.DisplayLayout.Bands(0).Columns.Item("LocationID").Hidden = True
    End Sub
End Class
