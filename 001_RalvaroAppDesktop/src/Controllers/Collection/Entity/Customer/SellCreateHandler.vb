' Creates a sell for a customer through the sell factory and runs it through the shared add flow.
' That flow shows the sell dialog and stores the sell only on OK.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity.Customer
Friend Class SellCreateHandler
    Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Sell)

    Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.SellFactory

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' Takes the model-level CustomerBase rather than a database customer. When the factory returns
    ''' Nothing, no dialog opens.
    ''' </summary>
    Public Overridable Sub Create(Customer As Ralvaro.Model.CustomerBase)
        Dim Entity As Ralvaro.Platform.Database.Sell = Me.ModelFactory.Create(Customer, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Entity)
        End If
    End Sub

    ''' <summary>
    ''' Same as above, except that an accepted sell is also added to the given collection.
    ''' </summary>
    Public Overridable Sub Create(Collection As ICollection(Of Ralvaro.Platform.Database.Sell), Customer As Ralvaro.Model.CustomerBase)
        Dim Entity As Ralvaro.Platform.Database.Sell = Me.ModelFactory.Create(Customer, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Collection, Entity)
        End If
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Sell) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Sell)
        Return New SellFormController(Me.DB)
    End Function

End Class
End Namespace
