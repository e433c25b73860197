' Temporary: stand in for BuyCollectionFormController and SellCollectionFormController in
' Controllers/Form/Collection/Distribution/Product/CollectionFormController.vb (issue 19 lists with the
' buy and sell forms of issues 12 and 11), so the product toolbar builds. Creating and showing buys and
' sells of the selected products reports that the list is not there yet. Delete this file when the
' real ones come back.
Namespace Controllers.Form.Collection.Distribution.Product
    Friend Class BuyCollectionFormController
        Public Sub New(ByVal Text As String, ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Function Show(ByVal Source As IEnumerable(Of Ralvaro.Platform.Database.Product), ByVal Collection As IEnumerable(Of Ralvaro.Platform.Database.Buy)) As DialogResult
            Return DialogResult.Cancel
        End Function
    End Class

    Friend Class SellCollectionFormController
        Public Sub New(ByVal Text As String, ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Function Show(ByVal Source As IEnumerable(Of Ralvaro.Platform.Database.Product), ByVal Collection As IEnumerable(Of Ralvaro.Platform.Database.Sell)) As DialogResult
            Return DialogResult.Cancel
        End Function
    End Class
End Namespace
