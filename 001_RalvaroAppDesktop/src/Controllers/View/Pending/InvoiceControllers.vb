' Temporary: stands in for InvoiceRemoveController, InvoiceCreateController and InvoiceModifyController in
' Controllers/Entity/EntityController.vb, which stays out of the build until the buy, parcel, sell and
' Aukro offer controllers it also holds compile (issues 11, 12, 15, 17). Same bodies as there. Delete
' this file when EntityController.vb comes back.
Namespace Controllers.Entity

    ''' <summary>
    ''' Each removed invoice hands its number back to InvoiceNumberHelper. Its Id together with
    ''' IdPrefix identifies the number within its prefix series.
    ''' </summary>
    Class InvoiceRemoveController
        Inherits EntityRemoveContextHandler(Of Ralvaro.Platform.Database.Invoice)

        Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Sub OnEntityRemove(Entity As Ralvaro.Platform.Database.Invoice, DB As Model.Context)
            Ralvaro.Platform.InvoiceNumberHelper.ReleaseIdentifier(Entity.Id, Entity.IdPrefix, DB)
        End Sub

        ''' <summary>
        ''' Saving goes through InvoiceNumberHelper rather than the context directly, matching how
        ''' numbers are released above.
        ''' </summary>
        Protected Overrides Sub OnSave(DB As Model.Context)
            Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(DB)
        End Sub
    End Class

    ''' <summary>
    ''' Creates an invoice whose number is reserved from the prefix resolved for the requested type.
    ''' </summary>
    Class InvoiceCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Invoice)

        Protected ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.InvoiceFactory
        Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            Me.PrimaryKeyResolver = PrimaryKeyResolver
        End Sub

        ''' <summary>
        ''' Stays set after Create(Type) and is never cleared, so a later plain Create reuses the
        ''' last type given.
        ''' </summary>
        Private Type As Model.InvoiceType?

        Public Overloads Sub Create(Type As Model.InvoiceType)
            Me.Type = Type
            Create()
        End Sub

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Invoice
            Dim PrefixResolver As New Controllers.Invoice.InvoicePrefixResolver(DB)
            Dim InvoiceType As Model.InvoiceType = GetInvoiceType(DB)
            Dim Prefix As Model.InvoicePrefix = PrefixResolver.Resolve(InvoiceType)
            If Prefix IsNot Nothing Then
                ' The prefix must be resolved first because numbers are reserved per prefix
                ' series.
                Dim InvoiceNumber As Integer = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB)
                Return ModelFactory.Create(InvoiceNumber, Prefix, DB)
            Else
                ' If no prefix exists for the type, no number is reserved and no entity is
                ' produced.
                Return Nothing
            End If
        End Function

        Private Function GetInvoiceType(DB As Ralvaro.Platform.Database.Context) As Model.InvoiceType
            If Not Type.HasValue Then
                ' Without an explicit type, the first InvoicePrefix row decides. First throws
                ' InvalidOperationException when the table is empty.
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
            Return New Form.InvoiceFormController(DB)
        End Function
    End Class

End Namespace
