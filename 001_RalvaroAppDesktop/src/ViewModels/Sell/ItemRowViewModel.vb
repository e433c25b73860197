' Flat row describing a sale item for a list. It combines catalogue fields such as EAN, SKU and
' model with sale data such as price, quantity and place.
Namespace ViewModels.Sell
Public Class ItemRowViewModel

  Public Property Availability As String
  Public Property [Date] As Date
  Public Property DisplayQuantity As Int32
  Public Property EAN As String
  Public Property Id As Int32
  ''' <summary>
  ''' Nullable, so a row can exist with no order or product Id set.
  ''' </summary>
  Public Property IdOrder As Int32?
  Public Property IdProduct As Int32?
  Public Property Model As String
  Public Property ParameterString As String
  Public Property Place As String
  Public Property Price As Decimal
  Public Property Sequence As Int32
  Public Property SKU As String
  Public Property Title As String

  Public Property IntegrationAukroItemCode As String
  Public Property IntegrationAukroItemId As String

End Class
End Namespace
