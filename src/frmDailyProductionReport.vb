Imports System.Data.SqlClient
Imports Infragistics.Win

Public Class frmDailyProductionReport

    Private formParent As Form = Nothing
    Private frm As Form
    Dim m_strPileNumber As String = ""
    Dim m_daAdapter As SqlDataAdapter

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            Dim m_UserGroupId As Guid
            Select Case e.Item.Key
                Case "Remove"

                    ' Deletion needs an active row and at most one selected row; with two or more
                    ' rows selected, the user is asked to choose a record instead.
                    If Not gridView.ActiveRow Is Nothing AndAlso Not gridView.Selected.Rows.Count > 1 Then
                        If MessageBox.Show("Are you sure you want to delete this record?", _
                            "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                            ' The cell value is converted to a Guid; a value that cannot convert
                            ' raises an error that the Catch below shows to the user.
                            m_UserGroupId = gridView.ActiveRow.Cells("PileTestingID").Value

                            clsDBPileTesting.Delete(m_UserGroupId)

                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")

                    End If
            End Select
        Catch ex As Exception
            ' Any error in this handler, including one from the delete, ends up only as a message
            ' box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim band As UltraWinGrid.UltraGridBand

        ' Get a typed reference to the first band.
        band = Me.gridView.DisplayLayout.Bands(0)

        ' RowLayoutStyle of gridView.DisplayLayout.Bands[0] needs to be GroupLayout or 
        ' the groups by themselves will be grayed out in design mode and this code will not work!

        gridView.DisplayLayout.Bands(0).RowLayoutStyle = UltraWinGrid.RowLayoutStyle.GroupLayout
        ' This lets the user drag columns within the group layout.
        gridView.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll

        'Add the three top-level groups

        Dim firstGroup As Infragistics.Win.UltraWinGrid.UltraGridGroup = band.Groups.Add("FirstGroup", "2008 (Jan-June)")
        Dim secondGroup As Infragistics.Win.UltraWinGrid.UltraGridGroup = band.Groups.Add("SecondGroup", "2008 (July-Dec)")

        Dim expensesGroup As Infragistics.Win.UltraWinGrid.UltraGridGroup

        ' Add the group for the expense controls
        expensesGroup = band.Groups.Add("ExpensesGroup", "Expenses")


        ' Index 2 is the third column in the band's column list, which places it under the first
        ' group.
        band.Columns.Item(2).RowLayoutColumnInfo.ParentGroup = firstGroup

    End Sub

    Private Sub frmDailyProductionReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
