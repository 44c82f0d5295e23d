' Loads every row of the mWeldBatch table into a grid and lets the user add, delete and edit weld
' batches in place. The Load handler calls GetWeldBatchList, which builds the SqlDataAdapter kept
' in m_daAdapter and binds its DataTable to the grid. Each later cell edit saves the whole bound
' table back through that same adapter. A delete goes through clsDBmWeldBatch and then reruns the
' Load handler, which rebuilds both the table and the adapter.
Imports System.Data.SqlClient

Public Class frmWeldBatchListSearch
    Private formParent As Form = Nothing
    Private frm As Form
    Private m_strPileNumber As String = ""
    ''' <summary>
    ''' Holds the adapter from the most recent load so cell edits are saved with the same SELECT
    ''' that filled the grid.
    ''' </summary>
    Private m_daAdapter As SqlDataAdapter

    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        formParent = frm
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "New Row"
                    Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow = _
                        gridView.DisplayLayout.Bands(0).AddNew
                    ' A new row gets its Guid key here because the key column is hidden from the
                    ' user.
                    row.Cells("WeldBatchID").Value = System.Guid.NewGuid()
                Case "Delete Row"
                    ' Deleting needs an active row and no more than one selected row; a multi-row
                    ' selection falls through to the "choose a record" message.
                    If gridView.ActiveRow IsNot Nothing AndAlso _
                        gridView.Selected.Rows.Count <= 1 Then
                        If MessageBox.Show("Are you sure you want to delete this record?", _
                            "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim id As Guid = _
                                DirectCast( _
                                gridView.ActiveRow.Cells("WeldBatchID").Value, Guid)
                            clsDBmWeldBatch.Delete(id)
                            ' Reloading refreshes the grid after the delete and replaces
                            ' m_daAdapter with a new one.
                            frmWeldBatchListSearch_Load(Nothing, Nothing)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmWeldBatchListSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable = GetWeldBatchList()

            gridView.DataSource = dt
            gridView.DisplayLayout.Bands(0).Columns("WeldBatchID").Hidden = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Try
            ' Leaving edit mode and calling UpdateData pushes the edited value into the DataTable,
            ' so Update sees the change.
            gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
            gridView.UpdateData()

            ' The builder derives the update commands from the adapter's SELECT, which includes
            ' the WeldBatchID key column.
            Dim builder As SqlCommandBuilder = New SqlCommandBuilder(m_daAdapter)
            builder.GetUpdateCommand()
            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' If saving fails, RejectChanges returns the table and grid to their last accepted
            ' values.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

    Private Function GetWeldBatchList() As DataTable
        Dim dt As New DataTable("mWeldBatch")

        Try
            Dim str As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch] ORDER BY [WeldBatchName]"

            ' The previous adapter is disposed before it is replaced on each reload.
            If m_daAdapter IsNot Nothing Then m_daAdapter.Dispose()
            m_daAdapter = New SqlDataAdapter(str, g_strConnectionString)
            m_daAdapter.Fill(dt)

        Catch ex As Exception
            Throw ex
        End Try

        Return dt
    End Function

End Class
