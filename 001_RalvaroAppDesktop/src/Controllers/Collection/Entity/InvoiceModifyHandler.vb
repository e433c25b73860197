' Gives the generic modify flow an InvoiceFormController on the shared context, so editing any
' invoice opens the invoice dialog.
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form

Namespace Controllers.Collection.Entity
Friend Class InvoiceModifyHandler
    Inherits EntityModifyHandler(Of Ralvaro.Platform.Database.Invoice)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function ResolveFormController(Entity As Ralvaro.Platform.Database.Invoice) As IFormController(Of DialogResult, Ralvaro.Platform.Database.Invoice)
        Return New InvoiceFormController(Me.DB)
    End Function

End Class
End Namespace
