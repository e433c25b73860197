' Deletes records of the generic model type through the remote service client, choosing the delete
' call by that type. The constructor builds a table that maps each supported model type to a
' delegate; each delegate turns key arrays into numeric ids and calls the matching bulk-delete
' method. Remove looks up the delegate for TModel and hands the keys to it. Only the first element
' of each key array is used as the id.
Imports Ralvaro.Platform.Database
Imports Ralvaro.Service.Api.Client

Namespace Service
Friend Class EntityRemoveServiceAdapter(Of TModel As Class)
    Implements IEntityRemoveAdapter

    Private ReadOnly Client As Global.Ralvaro.Service.Api.Client.ServiceClient
    ''' <summary>
    ''' Keyed by model type; each delegate receives the raw key arrays and does its own id
    ''' conversion.
    ''' </summary>
    Private ReadOnly ClientMethodMapping As IDictionary(Of Type, Action(Of IEnumerable(Of Object())))

    Sub New(Client As Global.Ralvaro.Service.Api.Client.ServiceClient)
        Me.Client = Client
        ' Every entry uses 32-bit ids except IntegrationAukroItem, which converts its keys with
        ' Convert.ToInt64.
        ClientMethodMapping = New Dictionary(Of Type, Action(Of IEnumerable(Of Object()))) From {
            {GetType(Assembly), Function(x As IEnumerable(Of Object())) Client.DeleteAssemblyCollection(ConvertToIntCollection(x))},
            {GetType(Buy), Function(x As IEnumerable(Of Object())) Client.DeleteBuyCollection(ConvertToIntCollection(x))},
            {GetType(Customer), Function(x As IEnumerable(Of Object())) Client.DeleteCustomerCollection(ConvertToIntCollection(x))},
            {GetType(CustomerServis), Function(x As IEnumerable(Of Object())) Client.DeleteServisCustomerCollection(ConvertToIntCollection(x))},
            {GetType(CustomerServisBulk), Function(x As IEnumerable(Of Object())) Client.DeleteServisCustomerBulkCollection(ConvertToIntCollection(x))},
            {GetType(DealerServis), Function(x As IEnumerable(Of Object())) Client.DeleteServisDealerCollection(ConvertToIntCollection(x))},
            {GetType(DealerServisBulk), Function(x As IEnumerable(Of Object())) Client.DeleteServisDealerBulkCollection(ConvertToIntCollection(x))},
            {GetType(Parcel), Function(x As IEnumerable(Of Object())) Client.DeleteParcelCollection(ConvertToIntCollection(x))},
            {GetType(Payment), Function(x As IEnumerable(Of Object())) Client.DeletePaymentCollection(ConvertToIntCollection(x))},
            {GetType(Product), Function(x As IEnumerable(Of Object())) Client.DeleteProductCollection(ConvertToIntCollection(x))},
            {GetType(Sell), Function(x As IEnumerable(Of Object())) Client.DeleteSellCollection(ConvertToIntCollection(x))},
            {GetType(IntegrationAukroItem), Function(x As IEnumerable(Of Object())) Client.DeleteIntegrationAukroItemCollection(From y In x Select Convert.ToInt64(y.First))},
            {GetType(IntegrationAukroOffer), Function(x As IEnumerable(Of Object())) Client.DeleteIntegrationAukroOfferCollection(ConvertToIntCollection(x))}
            }
    End Sub

    Public Sub Remove(KeyCollection As IEnumerable(Of Object())) Implements IEntityRemoveAdapter.Remove
        ' A TModel that is missing from the table makes the dictionary lookup throw
        ' KeyNotFoundException before any service call is made.
        ClientMethodMapping(GetType(TModel)).Invoke(KeyCollection)
    End Sub

    Private Function ConvertToIntCollection(Collection As IEnumerable(Of Object())) As IEnumerable(Of Integer)
        ' The query is lazy, so the conversion runs only when the client enumerates it. For
        ' example, the key {42, "x"} yields 42. An empty key array makes First throw.
        Return From x In Collection Select Convert.ToInt32(x.First)
    End Function
End Class
End Namespace
