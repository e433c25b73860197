' Creates a sell through the sell factory and passes it to the shared add flow. That flow shows
' the sell dialog and stores the sell only on OK.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity.Product
Friend Class SellCreateHandler
    Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Sell)

    Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.SellFactory

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Public Overridable Sub Create(Product As Ralvaro.Platform.Database.Product)
        Dim Entity As Ralvaro.Platform.Database.Sell = Me.ModelFactory.Create(Product, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Entity)
        End If
    End Sub

    Public Overridable Sub Create(Source As Ralvaro.Model.SellBase)
        ' DirectCast throws InvalidCastException if Source is a SellBase that is not a database
        ' Sell. The extra True argument selects a different factory overload from the product
        ' case.
        Dim Entity As Ralvaro.Platform.Database.Sell = Me.ModelFactory.Create(DirectCast(Source, Ralvaro.Platform.Database.Sell), Me.DB, True)
        If Entity IsNot Nothing Then
            Me.Add(Entity)
        End If
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Sell) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Sell)
        Return New SellFormController(Me.DB)
    End Function

End Class
End Namespace
