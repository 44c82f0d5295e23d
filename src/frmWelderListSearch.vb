' Lists welders in a grid and writes grid edits straight back to the database. Loading fills a
' DataTable through a data adapter kept in a field, and every later save reuses that adapter, so
' loading must happen before any edit. The explorer bar adds a row with a new GUID key, deletes
' the active row and reloads, or closes the form.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer

Public Class frmWelderListSearch
    Dim formParent As Form = Nothing
    Dim frm As Form
    Dim m_strPileNumber As String = ""
    Dim m_daAdapter As SqlClient.SqlDataAdapter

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
                    Dim row As UltraGridRow = gridView.DisplayLayout.Bands(0).AddNew
                    row.Cells("WelderID").Value = Guid.NewGuid
                Case "Delete Row"
                    ' Deletion acts only when exactly one row is targeted: an active row must
                    ' exist and no more than one row may be selected.
                    If Me.gridView.ActiveRow Is Nothing OrElse Me.gridView.Selected.Rows.Count > 1 Then
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    Else
                        If MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim WelderID As Guid = Me.gridView.ActiveRow.Cells("WelderID").Value
                            clsDBmWelder.Delete(WelderID)
                            ' Calling the load handler directly rebuilds the adapter and table, so
                            ' the grid shows the database without the deleted row.
                            Call frmWelderListSearch_Load(Nothing, Nothing)
                        End If
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmWelderListSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dtWelderList As DataTable = GetWelderList()
            gridView.DataSource = dtWelderList
            ' The key column can be hidden only after binding, because the band's columns come
            ' from the data source.
            gridView.DisplayLayout.Bands(0).Columns("WelderID").Hidden = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Try
            ' The row must be committed and its values pushed into the DataTable first; otherwise
            ' the adapter finds no modified rows to save.
            gridView.PerformAction(UltraGridAction.CommitRow)
            gridView.UpdateData()
            ' The builder generates commands from the adapter's SELECT, which includes the
            ' WelderID key column.
            Dim objCommandBuilder As New SqlClient.SqlCommandBuilder(m_daAdapter)
            objCommandBuilder.GetUpdateCommand()
            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Rolls back every pending change in the table, so the grid matches the database after
            ' a failed save.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

    Private Function GetWelderList() As DataTable
        Dim dtb As New DataTable("mWelder")
        Try
            Dim strSql As String = "SELECT [WelderID], [WelderName] FROM [mWelder] ORDER BY [WelderName]"
            If Not m_daAdapter Is Nothing Then m_daAdapter.Dispose()
            m_daAdapter = New SqlClient.SqlDataAdapter(strSql, g_strConnectionString)
            m_daAdapter.Fill(dtb)
        Catch ex As Exception
            Throw ex
        End Try
        Return dtb
    End Function

End Class
