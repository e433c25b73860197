' Adds a parcel created from a dealer service bulk record, standalone through the inherited Add or
' into a caller's collection, with a fresh ParcelFormController as its editor.
Namespace Controllers.Collection.Entity.ServisDealerBulk
    Class ParcelCreateHandler
        Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Parcel)

        Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.ParcelFactory

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Public Overridable Overloads Sub Create(Source As Ralvaro.Platform.Database.DealerServisBulk)
            ' The DealerServisBulk argument selects the factory overload. A Nothing result ends
            ' the call before Add, so no parcel appears.
            Dim toCreate = ModelFactory.Create(Source, DB)
            If toCreate Is Nothing Then Return

            Add(toCreate)
        End Sub

        Public Overloads Overridable Sub Create(Collection As ICollection(Of Ralvaro.Platform.Database.Parcel), Source As Ralvaro.Platform.Database.DealerServisBulk)
            Dim toCreate = ModelFactory.Create(Source, DB)
            If toCreate Is Nothing Then Return

            Add(Collection, toCreate)
        End Sub

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Parcel) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)
            Return New Form.ParcelFormController(DB)
        End Function

    End Class
End Namespace
