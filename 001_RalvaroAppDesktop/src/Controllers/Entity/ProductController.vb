Namespace Controllers.Entity

    ''' <summary>
    ''' ProductFactory makes the product in the create context. ProductFormController edits it, and
    ''' the base handler saves it only when the form returns OK.
    ''' </summary>
    Class ProductCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Product)

        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.ProductFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Product
            Return EntityFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Product)
            Return New Form.ProductFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Editing goes through PrimaryEntityModifyController rather than EntityModifyHandler, and it
    ''' takes no key resolver here.
    ''' </summary>
    Class ProductModifyController
        Inherits PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Product)

        ''' <summary>
        ''' The create path uses ProductFormController as an IFormController; here the same type is
        ''' used as an IPrimaryEntityFormController.
        ''' </summary>
        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IPrimaryEntityFormController(Of Ralvaro.Platform.Database.Product)
            Return New Form.ProductFormController(DB)
        End Function

    End Class

End Namespace
