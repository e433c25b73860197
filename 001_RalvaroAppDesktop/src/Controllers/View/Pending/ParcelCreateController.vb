' Temporary: stands in for ParcelCreateController and ParcelModifyController in
' Controllers/Entity/EntityController.vb, which stays out of the build until the buy, invoice and
' Aukro offer controllers it also holds compile (issues 12, 14, 17). Same bodies as there. Delete
' this file when EntityController.vb comes back.
Namespace Controllers.Entity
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
