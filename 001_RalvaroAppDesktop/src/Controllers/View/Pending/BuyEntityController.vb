' Temporary: stands in for the buy classes of Controllers/Entity/EntityController.vb (BuyCreateController,
' BuyModifyController, BuyModifyHandler), which stays out of the build until the product, sell, invoice,
' parcel, assembly and Aukro offer form controllers it also names come in. Same code as there. Delete this
' file when EntityController.vb comes back.
Namespace Controllers.Entity

    Class BuyCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Buy)

        Private ReadOnly EntityFactory As Ralvaro.Platform.Database.Factories.BuyFactory = New Ralvaro.Platform.Database.Factories.BuyFactory

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Buy)
            Return New Form.BuyFormController(DB)
        End Function

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Buy
            Return EntityFactory.Create(DB)
        End Function

    End Class

    Class BuyModifyController
        Inherits PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Buy)

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IPrimaryEntityFormController(Of Ralvaro.Platform.Database.Buy)
            Return New Form.BuyFormController(DB)
        End Function

    End Class

    Class BuyModifyHandler
        Inherits PrimaryEntityModifyHandler(Of Ralvaro.Platform.Database.Buy)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveModifyController() As PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Buy)
            Return New BuyModifyController
        End Function

    End Class

End Namespace
