Namespace Controllers.Entity

    ''' <summary>
    ''' CustomerFactory builds the new customer inside the handler's own context. The base Create
    ''' opens CustomerFormController on it and adds and saves the customer only on OK.
    ''' </summary>
    Class CustomerCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Customer)

        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.CustomerFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Customer
            Return EntityFactory.Create(DB)
        End Function

        ''' <summary>
        ''' Each call gets a fresh controller bound to the same context that holds the entity, so
        ''' the form's edits land there.
        ''' </summary>
        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Customer)
            Return New Form.CustomerFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' The base Modify finds the customer by the grid's key and opens the same form controller that
    ''' creation uses.
    ''' </summary>
    Class CustomerModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Customer)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Customer)
            Return New Form.CustomerFormController(DB)
        End Function

    End Class

End Namespace
