' Temporary: stand in for Controllers/Form/Collection/Interim/Product/BuyCollectionFormController.vb and
' SellCollectionFormController.vb (issue 19 lists with the buy and sell handlers of issues 11 and 12),
' so the product window builds. Its "Nákupy" and "Objednávky" buttons do nothing until then. Delete
' this file when the real ones come back.
Namespace Controllers.Form.Collection.Interim.Product
    Friend Class BuyCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.Product)
        End Sub
    End Class

    Friend Class SellCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.Product)
        End Sub
    End Class
End Namespace
