' Edits an existing parcel through the inherited modify flow, always opening a new
' ParcelFormController bound to the shared DB context, whatever the parcel holds.
Namespace Controllers.Collection.Entity
    Class ParcelModifyHandler
        Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Parcel)

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Parcel) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)
            Return New Form.ParcelFormController(DB)
        End Function

    End Class
End Namespace
