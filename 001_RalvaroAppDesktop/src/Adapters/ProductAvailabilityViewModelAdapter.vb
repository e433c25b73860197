' Turns a product availability type into its Czech stock label for display: to order, ordered or
' on stock.
Namespace Adapters
  Friend Class ProductAvailabilityViewModelAdapter
#Region "Constants & Readonly"
    Private ReadOnly Mapper As IDictionary(Of Model.ProductAvailabilityType, String) = New Dictionary(Of Model.ProductAvailabilityType, String) From {
      {Model.ProductAvailabilityType.ToOrder, "Objednat"},
      {Model.ProductAvailabilityType.Ordered, "Objednáno"},
      {Model.ProductAvailabilityType.OnStock, "Skladem"}
    }
#End Region

#Region "Default"
    Sub New()
    End Sub
#End Region

#Region "Constructors"
#End Region

#Region "Functions"
    Public Function GetViewModel(ByVal Model As Model.ProductAvailabilityType) As String
      ' Unlike the invoice type adapter, an unmapped value returns Nothing here instead of
      ' throwing.
      If Mapper.ContainsKey(Model) Then Return Mapper(Model)
      Return Nothing
    End Function
#End Region

#Region "Functions - Events"
#End Region
  End Class
End Namespace
