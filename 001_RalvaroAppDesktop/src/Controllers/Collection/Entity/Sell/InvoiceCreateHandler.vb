' Creates invoices from a sale or from another invoice, including tax invoices tied to one payment
' of a sale. Each entry point resolves a number prefix for the invoice type, reserves an
' identifier under it, builds the invoice through the factory and passes it to the inherited Add,
' standalone or into a given collection. Any step that yields Nothing stops the call. When the add
' is cancelled, AfterCancel returns the reserved identifier.
Imports Ralvaro.App.Desktop.Controllers.Invoice

Namespace Controllers.Collection.Entity.Sell
    Class InvoiceCreateHandler
        Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Invoice)

        Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.InvoiceFactory

        ''' <summary>
        ''' This is built in a field initializer, which runs after MyBase.New, so it receives the DB
        ''' the base constructor has already set.
        ''' </summary>
        Private ReadOnly PrefixResolver As New InvoicePrefixResolver(DB)

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Public Overridable Overloads Sub Create(Source As Ralvaro.Platform.Database.Sell, Type As Model.InvoiceType)
            Dim prefix = PrefixResolver.Resolve(Type)
            ' The prefix is checked before reserving, so a missing prefix consumes no identifier.
            If prefix Is Nothing Then Return

            ' The identifier is reserved under prefix.Id before the factory runs. AfterCancel
            ' releases it again using the entity's Id and IdPrefix.
            Dim identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(prefix.Id, DB)
            Dim toCreate = ModelFactory.CreateBySell(identifier, prefix, Source, DB)
            If toCreate Is Nothing Then Return

            Add(toCreate)
        End Sub

        Public Overloads Overridable Sub Create(Source As Ralvaro.Platform.Database.Invoice, Type As Model.InvoiceType)
            Dim prefix = PrefixResolver.Resolve(Type)
            If prefix Is Nothing Then Return

            Dim identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(prefix.Id, DB)
            Dim toCreate = ModelFactory.CreateByInvoice(identifier, prefix, Source, DB)
            If toCreate Is Nothing Then Return

            Add(toCreate)
        End Sub

        Public Overloads Overridable Sub CreateTaxInvoice(Source As Ralvaro.Platform.Database.Sell)
            Dim prefix = PrefixResolver.Resolve(Model.InvoiceType.Tax)
            If prefix Is Nothing Then Return

            ' The payment is chosen before an identifier is reserved, so abandoning the payment
            ' choice leaves numbering untouched.
            Dim payment = Me.ResolvePayment(Source)
            If payment Is Nothing Then Return

            Dim identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(prefix.Id, DB)
            Dim toCreate = ModelFactory.CreateTaxInvoice(identifier, prefix, Source, payment, DB)
            If toCreate Is Nothing Then Return

            Add(toCreate)
        End Sub

        ''' <summary>
        ''' Same steps as Create from a sale, except that the new invoice is added to the given
        ''' collection.
        ''' </summary>
        Public Overloads Overridable Sub CreateWithCollection(Collection As ICollection(Of Ralvaro.Platform.Database.Invoice), Source As Ralvaro.Platform.Database.Sell, Type As Model.InvoiceType)
            Dim prefix = PrefixResolver.Resolve(Type)
            If prefix Is Nothing Then Return

            Dim identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(prefix.Id, DB)
            Dim toCreate = ModelFactory.CreateBySell(identifier, prefix, Source, DB)
            If toCreate Is Nothing Then Return

            Add(Collection, toCreate)
        End Sub

        Public Overloads Overridable Sub CreateTaxInvoiceWithCollection(Collection As ICollection(Of Ralvaro.Platform.Database.Invoice), Source As Ralvaro.Platform.Database.Sell)
            Dim prefix = PrefixResolver.Resolve(Model.InvoiceType.Tax)
            If prefix Is Nothing Then Return

            Dim payment = Me.ResolvePayment(Source)
            If payment Is Nothing Then Return

            Dim identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(prefix.Id, DB)
            Dim toCreate = ModelFactory.CreateTaxInvoice(identifier, prefix, Source, payment, DB)
            If toCreate Is Nothing Then Return

            Add(Collection, toCreate)
        End Sub

        Public Overloads Overridable Sub CreateWithCollection(Collection As ICollection(Of Ralvaro.Platform.Database.Invoice), Source As Ralvaro.Platform.Database.Invoice, Type As Model.InvoiceType)
            Dim prefix = PrefixResolver.Resolve(Type)
            If prefix Is Nothing Then Return

            Dim identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(prefix.Id, DB)
            Dim toCreate = ModelFactory.CreateByInvoice(identifier, prefix, Source, DB)
            If toCreate Is Nothing Then Return

            Add(Collection, toCreate)
        End Sub

        ''' <summary>
        ''' Runs when the add is cancelled. Passing the entity's Id and IdPrefix gives back the
        ''' identifier reserved by whichever Create path built it, using the DB argument rather than
        ''' the member.
        ''' </summary>
        Protected Overrides Sub AfterCancel(Entity As Ralvaro.Platform.Database.Invoice, DB As Model.Context)
            Ralvaro.Platform.InvoiceNumberHelper.ReleaseIdentifier(Entity.Id, Entity.IdPrefix, DB)
        End Sub

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Invoice) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Invoice)
            Return New Form.InvoiceFormController(DB)
        End Function

        Private Function ResolvePayment(Source As Ralvaro.Platform.Database.Sell) As Ralvaro.Platform.Database.Payment
            ' Only payments of the sale that have no tax invoice yet are offered.
            Dim candidates = Ralvaro.Platform.SellHelper.GetPaymentsWithoutTaxInvoice(Source).ToList

            ' With exactly one candidate, that payment is taken without asking. With none or
            ' several, a selection form lists them. For example, two eligible payments open the
            ' form, while a single one is returned directly.
            Return If(candidates.Count = 1, candidates.First, New Forms.SelectBasicForm("order_payment", candidates).GetSelectedEntity(Of Ralvaro.Platform.Database.Payment))
        End Function

    End Class
End Namespace
