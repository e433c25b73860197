Imports Ralvaro.Platform

Namespace Adapters
  ''' <summary>
  ''' Turns one database sale into the summary row used in the sale list, one row per sale.
  ''' </summary>
  Friend Class SellRowViewModelAdapter
#Region "Functions"
    ''' <summary>
    ''' Builds one sale-list row, named after the invoicing address.
    ''' </summary>
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Sell, ByVal DB As Model.Context) As ViewModels.SellRowViewModel
      Return New ViewModels.SellRowViewModel With {
        .Customer = GetCustomerViewModel(Model),
        .Date = Model.DateCreated,
        .Delivery = SellHelper.GetDeliveryTitle(Model.DeliveryType),
        .Id = Model.Id,
        .Item = Model.ItemCollection.Where(Function(x) x.Type <> Ralvaro.Model.SellItemType.Postage And x.Type <> Ralvaro.Model.SellItemType.Discount).Select(Function(x) x.Title).DefaultIfEmpty(String.Empty).FirstOrDefault,
        .Payment = Model.PaymentType.Value,
        .Price = Model.Price,
        .Status = Model.Status.Value
      }
    End Function

    ''' <summary>
    ''' Picks the customer label: the invoicing company when it has any non-blank text, otherwise
    ''' the person's name.
    ''' </summary>
    Private Function GetCustomerViewModel(ByVal Model As Ralvaro.Platform.Database.Sell) As String
      ' A whitespace-only invoicing company falls back to the trimmed name and surname.
      If String.IsNullOrWhiteSpace(Model.InvCompany) Then
        ' Trim removes the joining space when a part is empty. Name "Ann" with an empty surname
        ' gives "Ann", and both empty give an empty string.
        Return String.Format("{0} {1}", Model.InvName, Model.InvSurname).Trim
      Else
        ' The company is returned as stored, without trimming.
        Return Model.InvCompany
      End If
    End Function
#End Region
  End Class
End Namespace
