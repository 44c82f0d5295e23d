' Windows form whose designer-built controls come from InitializeComponent, and whose explorer bar
' clicks are routed by each item's key.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing

Public Class frmTabletNCRCapturePhoto

#Region " Private Variables "

#End Region

#Region " Constructors "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region " Properties "

#End Region

#Region " Methods "

#End Region

#Region " Events "

#Region " Form Events "

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Items are told apart only by their Key string, so keys set in the designer must
            ' match these literals to reach a branch.
            Select Case e.Item.Key
                Case "Snapshot"
                Case "Close"
            End Select
        Catch ex As Exception
            ' Exceptions end here, and the user sees only their message.
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

#End Region

#Region " Control Events "
    Private Sub PopulateForm()
    End Sub
#End Region


#End Region


End Class
