' Builds an empty shipment table with fixed, typed columns and creates empty status and payment
' lists.
Namespace ViewModels.Shop.Aukro
Friend Class ShipmentViewModel
    Public Property Shipment As DataTable
    Public Property OrderStatus As IList(Of KeyValuePair(Of Integer, String))
    Public Property OrderDelivery As IEnumerable(Of String)
    Public Property OrderPayment As IList(Of KeyValuePair(Of Integer, String))

    Public Sub New()
        ' Column types are fixed here, so rows added later must use Integer for Id, OrderStatus
        ' and OrderPayment, String for Title and OrderDelivery, and Boolean for CashOnDelivery.
        Shipment = New DataTable
        Shipment.Columns.Add("Id", GetType(Integer))
        Shipment.Columns.Add("Title", GetType(String))
        Shipment.Columns.Add("CashOnDelivery", GetType(Boolean))
        Shipment.Columns.Add("OrderStatus", GetType(Integer))
        Shipment.Columns.Add("OrderDelivery", GetType(String))
        Shipment.Columns.Add("OrderPayment", GetType(Integer))

        ' OrderDelivery is not created here and stays Nothing until it is assigned.
        OrderStatus = New List(Of KeyValuePair(Of Integer, String))
        OrderPayment = New List(Of KeyValuePair(Of Integer, String))
    End Sub 'New


End Class 'ShipmentViewModel
End Namespace
