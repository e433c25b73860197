' Temporary: stands in for AssemblyCreateController and AssemblyModifyController in
' Controllers/Entity/EntityController.vb, which stays out of the build until the buy, invoice, parcel,
' sell and Aukro offer controllers it also holds compile (issues 11, 12, 14, 15, 17). Same bodies as
' there. Delete this file when EntityController.vb comes back.
Namespace Controllers.Entity
    Class AssemblyCreateController
        Inherits EntityCreateHandler(Of Ralvaro.Platform.Database.Assembly)

        Protected Overrides Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Assembly
            Return DB.Assembly.Create
        End Function

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Assembly)
            Return New Form.AssemblyFormController(DB)
        End Function
    End Class

    Class AssemblyModifyController
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Assembly)

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            MyBase.New(PrimaryKeyResolver)
        End Sub

        Protected Overrides Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Assembly)
            Return New Form.AssemblyFormController(DB)
        End Function
    End Class
End Namespace
