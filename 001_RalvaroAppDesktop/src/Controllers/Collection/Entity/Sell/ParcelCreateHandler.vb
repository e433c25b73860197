' Adds a parcel built from a sale by the parcel factory, either through the inherited Add or into
' a supplied collection, and edits it with a new ParcelFormController. When the factory returns
' Nothing, nothing is added.
Namespace Controllers.Collection.Entity.Sell
    Class ParcelCreateHandler
        Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Parcel)

        Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.ParcelFactory

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Public Overridable Overloads Sub Create(Sell As Ralvaro.Platform.Database.Sell)
            ' The factory receives the shared DB context along with the sale. A Nothing result
            ' ends the call silently.
            Dim toCreate = ModelFactory.Create(Sell, DB)
            If toCreate Is Nothing Then Return

            Add(toCreate)
        End Sub

        Public Overloads Overridable Sub Create(Collection As ICollection(Of Ralvaro.Platform.Database.Parcel), Sell As Ralvaro.Platform.Database.Sell)
            Dim toCreate = ModelFactory.Create(Sell, DB)
            If toCreate Is Nothing Then Return

            Add(Collection, toCreate)
        End Sub

        Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Parcel) As WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)
            Return New Form.ParcelFormController(DB)
        End Function

    End Class
End Namespace
