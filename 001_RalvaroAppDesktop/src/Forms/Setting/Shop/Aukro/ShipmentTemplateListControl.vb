' Sets up the sequence-ordered list control for Aukro shipment templates, shown by Title. It gives
' no Sort, and IsEntityUsed always returns False, so the in-use message is empty.
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Setting.Shop.Aukro
Friend Class ShipmentTemplateListControl
    Inherits SequenceListControl(Of IntegrationAukroShipmentTemplate)

    Protected Overrides ReadOnly Property DisplayMember As String
        Get
            Return "Title"
        End Get
    End Property

    Protected Overrides ReadOnly Property EntityUsedMessage As String
        Get
            Return String.Empty
        End Get
    End Property

    Protected Overrides ReadOnly Property ViewName As String
        Get
            Return "shop_aukro_shipment_template"
        End Get
    End Property
    Public Overloads Sub Initialize(DB As Context)

        ' Wraps the locally tracked shipment templates, so only entities already loaded into DB
        ' appear, then passes them with the context to the base Initialize.
        Initialize(New BindingListView(Of IntegrationAukroShipmentTemplate)(DB.IntegrationAukroShipmentTemplate.Local.ToBindingList), DB)
    End Sub

    Public Overrides Function IsEntityUsed(Entity As IntegrationAukroShipmentTemplate) As Boolean
        Return False
    End Function

End Class
End Namespace
