' Creates a buy through the buy factory and passes it to the shared add flow. That flow shows the
' buy dialog and adds the buy to the context only on OK.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity.Product
Friend Class BuyCreateHandler
    Inherits EntityAddHandler(Of Ralvaro.Platform.Database.Buy)

    Private ReadOnly ModelFactory As New Ralvaro.Platform.Database.Factories.BuyFactory

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' Starts from an existing buy, and the factory builds the new entity from it.
    ''' </summary>
    Public Overridable Sub Create(Buy As Ralvaro.Platform.Database.Buy)
        Dim Entity As Ralvaro.Platform.Database.Buy = Me.ModelFactory.Create(Buy, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Entity)
        End If
    End Sub

    ''' <summary>
    ''' Starts from a product instead. As in the other overload, a Nothing result from the factory
    ''' skips the dialog.
    ''' </summary>
    Public Overridable Sub Create(Product As Ralvaro.Platform.Database.Product)
        Dim Entity As Ralvaro.Platform.Database.Buy = Me.ModelFactory.Create(Product, Me.DB)
        If Entity IsNot Nothing Then
            Me.Add(Entity)
        End If
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Buy) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Buy)
        Return New BuyFormController(Me.DB)
    End Function

End Class
End Namespace
