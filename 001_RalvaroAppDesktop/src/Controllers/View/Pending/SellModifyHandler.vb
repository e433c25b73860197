' Temporary: stands in for SellModifyHandler in Controllers/Entity/EntityController.vb, which stays
' out of the build until the buy, invoice, parcel, product and Aukro offer controllers it also holds
' compile (issues 10, 12, 14, 15, 17). Same body as there. Delete this file when EntityController.vb
' comes back.
Namespace Controllers.Entity
    Class SellModifyHandler
        Inherits PrimaryEntityModifyHandler(Of Ralvaro.Platform.Database.Sell)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveModifyController() As PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Sell)
            Return New SellModifyController
        End Function
    End Class
End Namespace
