' Counts what one import adds and updates so that ShowSummary can list it. HasChanges is True as
' soon as any of the four lists has an entry.
Namespace Tasks.Shop.Xml
Friend Class Result

    Public ReadOnly Property HasChanges As Boolean
        Get
            Return AddedCustomers.Any Or
                AddedOrders.Any Or
                UpdatedCustomers.Any Or
                UpdatedOrder.Any
        End Get
    End Property

    Public Property AddedCustomers As New List(Of Model.CustomerBase)
    Public Property AddedOrders As New List(Of Model.SellBase)
    Public Property UpdatedCustomers As New List(Of Model.CustomerBase)
    Public Property UpdatedOrder As New List(Of Model.SellBase)
End Class
End Namespace
