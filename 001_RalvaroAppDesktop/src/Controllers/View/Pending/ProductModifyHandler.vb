' Temporary: stands in for ProductModifyHandler in Controllers/Entity/EntityController.vb, which stays
' out of the build until the buy, invoice, parcel, sell and Aukro offer controllers it also holds
' compile (issues 11, 12, 14, 15, 17). Same body as there. Delete this file when EntityController.vb
' comes back.
Namespace Controllers.Entity
    Class ProductModifyHandler
        Inherits PrimaryEntityModifyHandler(Of Ralvaro.Platform.Database.Product)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveModifyController() As PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Product)
            Return New ProductModifyController
        End Function
    End Class
End Namespace
