' Temporary: stands in for Controllers/Form/ProductFormController.vb (products, issue 10), which stays out
' of the build until ProductForm exists. The buy item form's "Zboží" button opens nothing until then.
' Delete this file when the real one comes back.
Namespace Controllers.Form
Friend Class ProductFormController

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
    End Sub

    Public Function ShowDialog(Model As Ralvaro.Platform.Database.Product) As DialogResult
        Return DialogResult.Cancel
    End Function

End Class
End Namespace
