' Abstract base entity for the integration_aukro_shipment_template table, holding a title, three
' delivery and payment flags, and an ordering value.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

<Table("integration_aukro_shipment_template")>
Public MustInherit Class IntegrationAukroShipmentTemplateBase
  Implements ISequence

  <Key>
  Public Property Id As Integer

  <StringLength(50)>
  Public Property Title As String = String.Empty

  Public Property DeliveryWhoPays As Boolean

  Public Property DeliveryAbroad As Boolean

  Public Property PaymentPre As Boolean

  Public Property Sequence As Integer
  ''' <summary>
  ''' Reads and writes Sequence directly, so code that only knows ISequence can reorder templates.
  ''' </summary>
  Function GetSequence() As Integer Implements ISequence.GetSequence
    Return Sequence
  End Function

  Sub SetSequence(value As Integer) Implements ISequence.SetSequence
    Sequence = value
  End Sub

End Class
