' Adds invoice-specific steps around the generic removal. Before an invoice is removed, its
' payments are reattached to its sell. After it is removed, its identifier is released through
' InvoiceNumberHelper.
Namespace Controllers.Collection.Entity
Friend Class InvoiceRemoveHandler
    Inherits EntityRemoveHandler(Of Ralvaro.Platform.Database.Invoice)

    Public Sub New(DB As Ralvaro.Model.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Sub AfterEntityRemove(Entity As Ralvaro.Platform.Database.Invoice)
        ' Runs after the context Remove call and uses the Id and IdPrefix still held by the entity
        ' object.
        Ralvaro.Platform.InvoiceNumberHelper.ReleaseIdentifier(Entity.Id, Entity.IdPrefix, Me.DB)
    End Sub

    Protected Overrides Sub BeforeEntityRemove(Entity As Ralvaro.Platform.Database.Invoice)
        For Each Payment As Ralvaro.Platform.Database.Payment In Entity.PaymentCollection
            ' When the invoice has no sell, its payments are left unchanged.
            If Entity.Sell IsNot Nothing Then
                Payment.Sell = Entity.Sell
            End If
        Next
    End Sub

End Class
End Namespace
