' Plugs the buy edit dialog into the generic modify flow, so modifying a buy opens a
' BuyFormController on the shared context, whichever buy is passed.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity
Friend Class BuyModifyHandler
    Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Buy)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Buy) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Buy)
        Return New BuyFormController(Me.DB)
    End Function

End Class
End Namespace
