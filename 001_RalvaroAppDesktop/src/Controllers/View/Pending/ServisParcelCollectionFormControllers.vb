' Temporary: stand in for the four Controllers/Form/Collection/Interim/Servis*/ParcelCollectionFormController.vb
' (issue 19 lists; their base needs the invoice print controller of issue 14), so the service case
' cards build. Their "Zobrazit zásilky" button does nothing until then. Delete this file when the real
' ones come back.
Namespace Controllers.Form.Collection.Interim.ServisCustomer
    Friend Class ParcelCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.CustomerServis)
        End Sub
    End Class
End Namespace
Namespace Controllers.Form.Collection.Interim.ServisCustomerBulk
    Friend Class ParcelCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.CustomerServisBulk)
        End Sub
    End Class
End Namespace
Namespace Controllers.Form.Collection.Interim.ServisDealer
    Friend Class ParcelCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.DealerServis)
        End Sub
    End Class
End Namespace
Namespace Controllers.Form.Collection.Interim.ServisDealerBulk
    Friend Class ParcelCollectionFormController
        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        End Sub

        Public Sub ShowDialog(ByVal Source As Ralvaro.Platform.Database.DealerServisBulk)
        End Sub
    End Class
End Namespace
