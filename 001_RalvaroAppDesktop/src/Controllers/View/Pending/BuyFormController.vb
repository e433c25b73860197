' Temporary: stands in for Controllers/Form/BuyFormController.vb (buys, issue 12), which stays out of
' the build until BuyForm exists. A buy made from orders opens no form and is not added until then.
' Delete this file when the real one comes back.
Namespace Controllers.Form
Friend Class BuyFormController
    Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Buy)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
    End Sub

    Public Function ShowDialog(Model As Ralvaro.Platform.Database.Buy) As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.Buy).ShowDialog
        Return DialogResult.Cancel
    End Function

End Class
End Namespace
