' Temporary: stand in for ParcelCollectionFormController and SellCollectionFormController in
' Controllers/Form/Collection/Distribution/Customer/ (issue 19 lists with the parcel and sell forms of
' issues 15 and 11), so the customer toolbar builds. Creating and showing parcels and sells of the
' selected customers does nothing until then. Delete this file when the real ones come back.
Namespace Controllers.Form.Collection.Distribution.Customer
    Friend Class ParcelCollectionFormController
        Public Sub New(ByVal Text As String, ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Function Show(ByVal Source As IEnumerable(Of Ralvaro.Platform.Database.Customer), ByVal Collection As ICollection(Of Ralvaro.Platform.Database.Parcel)) As DialogResult
            Return DialogResult.Cancel
        End Function
    End Class

    Friend Class SellCollectionFormController
        Public Sub New(ByVal Text As String, ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Function Show(ByVal Source As IEnumerable(Of Ralvaro.Model.CustomerBase), ByVal Collection As ICollection(Of Ralvaro.Platform.Database.Sell)) As DialogResult
            Return DialogResult.Cancel
        End Function
    End Class
End Namespace
