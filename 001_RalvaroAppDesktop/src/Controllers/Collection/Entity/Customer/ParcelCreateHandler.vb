' Creates a parcel for a customer through the parcel factory and hands it to the shared add flow.
' That flow shows the parcel dialog and adds the parcel to the context only on OK.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity.Customer
Friend Class ParcelCreateHandler
    Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Parcel)

    Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.ParcelFactory

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Public Overridable Sub Create(Customer As Ralvaro.Platform.Database.Customer)
        ' When the factory returns Nothing, no dialog is shown and nothing is added.
        Dim Entity As Ralvaro.Platform.Database.Parcel = Me.ModelFactory.Create(Customer, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Entity)
        End If
    End Sub

    ''' <summary>
    ''' Builds the parcel the same way as the overload above, but on OK the add flow also appends it
    ''' to the caller's collection.
    ''' </summary>
    Public Overridable Sub Create(Collection As ICollection(Of Ralvaro.Platform.Database.Parcel), Customer As Ralvaro.Platform.Database.Customer)
        Dim Entity As Ralvaro.Platform.Database.Parcel = Me.ModelFactory.Create(Customer, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Collection, Entity)
        End If
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Parcel) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Parcel)
        Return New ParcelFormController(Me.DB)
    End Function

End Class
End Namespace
