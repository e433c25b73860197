' Supplies a SellFormController on the shared context to the generic modify flow, so editing any
' sell opens the sell dialog.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity
Friend Class SellModifyHandler
    Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Sell)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Sell) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Sell)
        Return New SellFormController(Me.DB)
    End Function

End Class
End Namespace
