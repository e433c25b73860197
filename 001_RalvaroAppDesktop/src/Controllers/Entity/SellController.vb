Namespace Controllers.Entity

    ''' <summary>
    ''' SellFactory creates the sell in the handler's context. SellFormController edits it, and on
    ''' OK the base saves it along with the reserved invoice numbers.
    ''' </summary>
    Class SellCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Sell)

        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.SellFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Sell
            Return EntityFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Sell)
            Return New Form.SellFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Like products, sells are edited through PrimaryEntityModifyController. The form controller
    ''' is shared with creation.
    ''' </summary>
    Class SellModifyController
        Inherits PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Sell)

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IPrimaryEntityFormController(Of Ralvaro.Platform.Database.Sell)
            Return New Form.SellFormController(DB)
        End Function

    End Class

End Namespace
