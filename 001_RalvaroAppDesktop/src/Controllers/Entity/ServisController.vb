Namespace Controllers.Entity

    ''' <summary>
    ''' Creates a customer servis record. CustomerServisFactory builds it in the create context, and
    ''' ServisCustomerFormController edits it before the base saves on OK.
    ''' </summary>
    Class ServisCustomerCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.CustomerServis)

        ''' <summary>
        ''' The factory lives as long as the controller. Each Create call passes it the context it
        ''' should build in.
        ''' </summary>
        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.CustomerServisFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.CustomerServis
            Return EntityFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.CustomerServis)
            Return New Form.ServisCustomerFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Edits an existing customer servis record, found by the grid key that the resolver supplies.
    ''' </summary>
    Class ServisCustomerModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.CustomerServis)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        ''' <summary>
        ''' Shares its form controller type with the create path, so both paths edit through the
        ''' same form.
        ''' </summary>
        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.CustomerServis)
            Return New Form.ServisCustomerFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Creates the bulk customer servis record. In the related-entity mapping, its
    ''' CustomerServisCollection holds individual servis_customer records.
    ''' </summary>
    Class ServisCustomerBulkCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.CustomerServisBulk)

        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.CustomerServisBulkFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.CustomerServisBulk
            ' Returning Nothing from the factory would make the base Create stop without opening a
            ' form.
            Return EntityFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.CustomerServisBulk)
            Return New Form.ServisCustomerBulkFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Edits a bulk customer servis record in its own context. Changes are saved only on OK.
    ''' </summary>
    Class ServisCustomerBulkModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.CustomerServisBulk)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.CustomerServisBulk)
            Return New Form.ServisCustomerBulkFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Creates a dealer servis record. DealerServisFactory builds it, and
    ''' ServisDealerFormController edits it.
    ''' </summary>
    Class ServisDealerCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.DealerServis)

        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.DealerServisFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.DealerServis
            Return EntityFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.DealerServis)
            Return New Form.ServisDealerFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Edits a dealer servis record by its grid key. If the row is gone, the base opens no form.
    ''' </summary>
    Class ServisDealerModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.DealerServis)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.DealerServis)
            Return New Form.ServisDealerFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Creates a bulk dealer servis record. In the related-entity mapping, its
    ''' DealerServisCollection groups servis_dealer records.
    ''' </summary>
    Class ServisDealerBulkCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.DealerServisBulk)

        Private ReadOnly EntityFactory As New Ralvaro.Platform.Database.Factories.DealerServisBulkFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.DealerServisBulk
            Return EntityFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.DealerServisBulk)
            Return New Form.ServisDealerBulkFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Edits a bulk dealer servis record through the same form controller that creation uses.
    ''' </summary>
    Class ServisDealerBulkModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.DealerServisBulk)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.DealerServisBulk)
            Return New Form.ServisDealerBulkFormController(DB)
        End Function

    End Class

End Namespace
