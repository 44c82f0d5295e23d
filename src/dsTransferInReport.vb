' Hooks the typed dataset's Pipes table to its own row-changing event.
Partial Class dsTransferInReport
    Partial Class PipesDataTable

        ''' <summary>
        ''' The body is empty, so Pipes row changes go through unaltered.
        ''' </summary>
        Private Sub PipesDataTable_PipesRowChanging(ByVal sender As System.Object, ByVal e As DigitalPilingSystem.dsTransferInReport.PipesRowChangeEvent) Handles Me.PipesRowChanging

        End Sub

    End Class

End Class
