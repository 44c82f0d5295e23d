''' <summary>
''' Picker of driven piles (piles with an installation record): ucTabletPileList over the driven piles.
''' </summary>
Public Class ucTabletDrivenList
    Inherits ucTabletPileList

    Public Sub New()
        MyBase.New()
        Me.GroupBox1.Text = "Driven Pile List"
    End Sub

    Protected Overrides Function GetAreaList() As DataTable
        ' Only the areas that have a driven pile are offered.
        Return clsDBPileInstallationRecord.GetPileDrivenArea
    End Function

    Protected Overrides Function GetPileList(ByVal strPileNumber As String, ByVal strPileDiameter As String) As DataTable
        ' No date range: Nothing leaves the dates out of the query.
        Return clsDBPileInstallationRecord.GetPileDrivenList(strPileNumber, strPileDiameter, Nothing, Nothing)
    End Function

End Class
