' Connects each entity type (purchases, products, sales, assemblies, invoices, parcels and
' IntegrationAukroOffer records) to the generic create, modify and remove base classes by
' overriding their hooks. Create controllers supply a new entity and the form controller that
' edits it, using the database context passed to each hook. Modify handlers forward the grid's
' primary key resolver to their base and supply either a form controller or a modify controller.
' Invoice creation reserves a number under a prefix chosen from the invoice type, and invoice
' removal hands the number back through the same helper.
Imports Ralvaro.Platform.Database

Namespace Controllers.Entity

    ''' <summary>
    ''' Controller pro přidání nákupu
    ''' </summary>
    Class BuyCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Buy)

        ''' <summary>
        ''' One factory instance is kept per controller and reused for every CreateEntity call.
        ''' </summary>
        Private ReadOnly EntityFactory As Ralvaro.Platform.Database.Factories.BuyFactory = New Ralvaro.Platform.Database.Factories.BuyFactory

        ''' <summary>
        ''' The create and modify controllers for purchases both build a BuyFormController, so a
        ''' change to that form affects both paths.
        ''' </summary>
        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Buy)
            Return New Form.BuyFormController(DB)
        End Function

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Buy
            Return EntityFactory.Create(DB)
        End Function

    End Class

    ''' <summary>
    ''' Controller pro úpravu nákupu
    ''' </summary>
    Class BuyModifyController
        Inherits PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Buy)

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IPrimaryEntityFormController(Of Ralvaro.Platform.Database.Buy)
            Return New Form.BuyFormController(DB)
        End Function

    End Class

    Class ProductModifyHandler
        Inherits PrimaryEntityModifyHandler(Of Ralvaro.Platform.Database.Product)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        ''' <summary>
        ''' Returns a new controller on every call, so no edit state is shared between calls.
        ''' </summary>
        Protected Overrides Function ResolveModifyController() As PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Product)
            Return New ProductModifyController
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

    Class SellModifyHandler
        Inherits PrimaryEntityModifyHandler(Of Ralvaro.Platform.Database.Sell)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveModifyController() As PrimaryEntityModifyController(Of Ralvaro.Platform.Database.Sell)
            Return New SellModifyController
        End Function

    End Class

    ''' <summary>
    ''' Despite its name, this derives from EntityModifyHandler and takes a key resolver, so it
    ''' works as a modify handler that opens the offer form directly.
    ''' </summary>
    Class IntegrationAukroOfferModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.IntegrationAukroOffer)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.IntegrationAukroOffer)
            Return New Form.IntegrationAukroOfferFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Despite its name, this is a remove handler; it adds invoice-number bookkeeping to the
    ''' removal.
    ''' </summary>
    Class InvoiceRemoveController
        Inherits EntityRemoveContextHandler(Of Ralvaro.Platform.Database.Invoice)

        Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Sub OnEntityRemove(Entity As Ralvaro.Platform.Database.Invoice, DB As Model.Context)
            ' Passes the removed invoice's Id and IdPrefix to ReleaseIdentifier, the counterpart
            ' of the ReserveIdentifier call made when an invoice is created.
            Ralvaro.Platform.InvoiceNumberHelper.ReleaseIdentifier(Entity.Id, Entity.IdPrefix, DB)
        End Sub

        Protected Overrides Sub OnSave(DB As Model.Context)
            ' The save is delegated to InvoiceNumberHelper.SaveChanges, using the same context
            ' that OnEntityRemove was given.
            Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(DB)
        End Sub
    End Class

    Class AssemblyCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Assembly)

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Assembly
            ' The assembly comes straight from the context's Create, without a factory, so no
            ' defaults are set here.
            Return DB.Assembly.Create
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Assembly)
            Return New Form.AssemblyFormController(DB)
        End Function

    End Class

    ''' <summary>
    ''' Despite its name, this is a modify handler keyed by the grid selection.
    ''' </summary>
    Class AssemblyModifyController

        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Assembly)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Assembly)
            Return New Form.AssemblyFormController(DB)
        End Function

    End Class

    Class InvoiceCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Invoice)

        ''' <summary>
        ''' Both fields are Protected so that CreditInvoiceCreateController can reuse the factory
        ''' and read the selected invoice's key.
        ''' </summary>
        Protected ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.InvoiceFactory
        Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

        ''' <summary>
        ''' The resolver is stored here rather than passed to the base, because the create base is
        ''' never given one.
        ''' </summary>
        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            Me.PrimaryKeyResolver = PrimaryKeyResolver
        End Sub

        ''' <summary>
        ''' Nothing means no type was chosen, so GetInvoiceType falls back to the first prefix's
        ''' type. The value is never cleared, so a later plain Create on the same instance keeps the
        ''' last type.
        ''' </summary>
        Private Type As Model.InvoiceType?

        ''' <summary>
        ''' Stores the type before calling the base Create, so the type is already set if Create
        ''' reaches CreateEntity.
        ''' </summary>
        Public Overloads Sub Create(Type As Model.InvoiceType)
            Me.Type = Type
            Create()
        End Sub

        ''' <summary>
        ''' Steps are: pick the invoice type, resolve its prefix, reserve a number under that
        ''' prefix, and build the invoice. If the type is Nothing and the first prefix row has some
        ''' type T, the prefix is resolved for T. When no prefix is found, Nothing is returned.
        ''' </summary>
        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Invoice
            Dim PrefixResolver As New Controllers.Invoice.InvoicePrefixResolver(DB)
            Dim InvoiceType As Model.InvoiceType = GetInvoiceType(DB)
            Dim Prefix As Model.InvoicePrefix = PrefixResolver.Resolve(InvoiceType)
            If Prefix IsNot Nothing Then
                ' The number is reserved only after a prefix is found, so a missing prefix uses up
                ' no number.
                Dim InvoiceNumber As Integer = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB)
                Return ModelFactory.Create(InvoiceNumber, Prefix, DB)
            Else
                Return Nothing
            End If
        End Function

        Private Function GetInvoiceType(DB As Ralvaro.Platform.Database.Context) As Model.InvoiceType
            If Not Type.HasValue Then
                ' First throws when the prefix table has no rows, so creating an invoice without a
                ' type needs at least one prefix.
                Return DB.InvoicePrefix.First.Type
            Else
                Return Type.Value
            End If
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Invoice)
            Return New Form.InvoiceFormController(DB)
        End Function

    End Class

    Class InvoiceModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Invoice)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Invoice)
            ' Edits use the same InvoiceFormController as creation.
            Return New Form.InvoiceFormController(DB)
        End Function
    End Class

    ''' <summary>
    ''' Ovladač pro Vytvoření zásilky
    ''' </summary>
    Class ParcelCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Parcel)

        Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.ParcelFactory

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Parcel
            Return ModelFactory.Create(DB)
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)
            Return New Form.ParcelFormController(DB)
        End Function

        Protected Overrides Sub AfterSave(Entity As Ralvaro.Platform.Database.Parcel, DB As Ralvaro.Platform.Database.Context)
            ' Only calls the base, so behaviour after saving is the same as the base's.
            MyBase.AfterSave(Entity, DB)
        End Sub

    End Class

    Class ParcelModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Parcel)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)
            Return New Form.ParcelFormController(DB)
        End Function

    End Class

End Namespace
