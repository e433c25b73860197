' Temporary: stands in for Controllers/Collection/Entity/Customer/ParcelCreateHandler.vb, which waits
' for the parcel form of issue 15, so the customer card builds. Its "Přidat zásilku" does nothing until
' then. Delete this file when the real one comes back.
Namespace Controllers.Collection.Entity.Customer
    Friend Class ParcelCreateHandler
        Public Sub New(DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub Create(Customer As Ralvaro.Platform.Database.Customer)
        End Sub
    End Class
End Namespace
