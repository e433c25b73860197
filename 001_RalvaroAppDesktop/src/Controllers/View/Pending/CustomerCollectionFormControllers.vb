' Temporary: stand in for Controllers/Form/Collection/Interim/Customer/SellCollectionFormController.vb
' (issue 19 lists with the sell and parcel handlers of issues 11 and 15), so the customer card builds.
' Its "Objednávky" and "Zobrazit zásilky" buttons do nothing until then. Delete this file when the real
' ones come back.
Namespace Controllers.Form.Collection.Interim.Customer
    Friend Class SellCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.Customer)
        End Sub
    End Class

    Friend Class ParcelCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.Customer)
        End Sub
    End Class
End Namespace
