' Extends the typed dataset's DeliveryManifest table with a handler wired to its row-changing
' event.
Partial Class dsDeliveryManifest
    Partial Class DeliveryManifestDataTable

        ''' <summary>
        ''' Runs before each row change is committed, and its body takes no action on the row.
        ''' </summary>
        Private Sub DeliveryManifestDataTable_DeliveryManifestRowChanging(ByVal sender As Object, ByVal e As DeliveryManifestRowChangeEvent) Handles Me.DeliveryManifestRowChanging

        End Sub

    End Class

End Class
