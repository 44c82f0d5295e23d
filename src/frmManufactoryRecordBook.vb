''' <summary>
''' Shows the rows of the mManufactoryRecord table in an editable grid and saves each cell edit
''' straight back to the database. Load fills a DataTable through a new SqlDataAdapter kept in
''' m_daAdapter, binds it to the grid and hides the ID column. The explorer bar either adds a row
''' with a new GUID key, deletes the active row through clsDBmManufactoryRecord and then reruns Load
''' to fetch the data again, or closes the form. After a cell update, that same adapter writes the
''' table's changes using commands from a SqlCommandBuilder, so Load must have run before any edit
''' can be saved.
''' </summary>
Public Class frmManufactoryRecordBook

#Region "Variable"

    Private formParent As System.Windows.Forms.Form = Nothing
    Private frm As System.Windows.Forms.Form
    Dim m_strPileNumber As String = ""
    Private m_daAdapter As SqlClient.SqlDataAdapter
#End Region

    Public Sub New(ByVal frm As System.Windows.Forms.Form)
        InitializeComponent()
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim keys As String = e.Item.Key

            Select Case keys
                Case "New Row"

                    Dim NewRow As Infragistics.Win.UltraWinGrid.UltraGridRow
                    NewRow = gridView.DisplayLayout.Bands(0).AddNew()
                    ' The key is set here because the ID column is hidden and cannot be typed in.
                    NewRow.Cells("ManufactureRecordID").Value = System.Guid.NewGuid

                Case "Delete Row"
                    ' A delete goes ahead only when there is an active row and no more than one
                    ' row is selected; otherwise a message is shown.
                    If gridView.ActiveRow Is Nothing OrElse gridView.Selected.Rows.Count() > 1 Then
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    Else
                        If MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                            Dim id As Guid = CType(gridView.ActiveRow.Cells("ManufactureRecordID").Value, Guid)

                            Call clsDBmManufactoryRecord.Delete(id)
                            ' Reloading rebuilds the adapter and the table, so the grid stops
                            ' showing the deleted row.
                            Call frmManufactoryRecordBook_Load(Nothing, Nothing)

                        End If
                    End If

                Case "Close"
                    Me.Close()
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmManufactoryRecordBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim mydt As DataTable = GetManufactoryRecord()

            gridView.DataSource = mydt

            gridView.DisplayLayout.Bands(0).Columns("ManufactureRecordID").Hidden = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Try
            ' Leaving edit mode and calling UpdateData moves the pending cell value into the bound
            ' DataTable before Update reads its changes.
            gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)

            gridView.UpdateData()

            Dim cb As SqlClient.SqlCommandBuilder
            ' The builder derives the INSERT, UPDATE and DELETE commands from the adapter's
            ' SELECT, which is why the query includes the key column ManufactureRecordID.
            cb = New SqlClient.SqlCommandBuilder(m_daAdapter)
            cb.GetUpdateCommand()

            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On failure, every unsaved change in the table is dropped, so the grid goes back to
            ' the last loaded or saved values.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

#Region "Function Query"

    Private Function GetManufactoryRecord() As DataTable

        Dim dt As DataTable = New DataTable("ManufactoryRecord")
        Try

            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"


            ' The previous adapter is disposed before a new one replaces it on each reload.
            If Not (m_daAdapter Is Nothing) Then
                m_daAdapter.Dispose()
            End If
            m_daAdapter = New SqlClient.SqlDataAdapter(strSQL, g_strConnectionString)
            m_daAdapter.Fill(dt)

        Catch ex As Exception
            Throw ex
        End Try
        Return dt

    End Function

#End Region

End Class
