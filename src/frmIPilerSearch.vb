Imports System.Data.SqlClient

''' <summary>
''' Lists the active iPiler (hammer logger) records and opens the screens that create, import,
''' and re-number them.
''' </summary>
Public Class frmIPilerSearch

    Dim formParent As Form = Nothing
    Dim frm As Form

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Create New"
                    frm = New frmIPilerCreateNew(Me)
                    frm.ShowDialog()
                    btnSearch_Click(Nothing, Nothing)
                Case "Import"
                    frm = New frmIPilerImport(g_guidUserLogonID)
                    frm.ShowDialog()
                    btnSearch_Click(Nothing, Nothing)
                Case "Modify Pile No"
                    If gridView.ActiveRow IsNot Nothing Then
                        frm = New frmIPilerModifyPileNo(CType(gridView.ActiveRow.Cells("iPilerID").Value, Guid), gridView.ActiveRow.Cells("PileNumber").Value & "")
                        frm.ShowDialog()
                        btnSearch_Click(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please choose a record!")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The refresh paths call this with Nothing arguments, so it must not use sender or e.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dt As DataTable = clsDBiPiler.GetDataTableLikeSort("PileNumber", New SqlParameter("@PileNumber", "%" & txtPileNumber.Text.Trim & "%"), New SqlParameter("@IsActive", True))
        gridView.DataSource = dt
        ' The ID stays in the bound data for Modify Pile No.
        gridView.DisplayLayout.Bands(0).Columns("iPilerID").Hidden = True
        gridView.DisplayLayout.Bands(0).Columns("BlowXMLData").Hidden = True
        lblTotalRecord.Text = dt.Rows.Count.ToString
    End Sub
End Class
