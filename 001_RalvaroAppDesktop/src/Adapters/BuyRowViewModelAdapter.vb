' Flattens a Buy record into one list row. The seller column falls back from the company to the
' person's name. The item column shows the first item's title, and the quantity adds up the
' quantities of all items.
Namespace Adapters
  Friend Class BuyRowViewModelAdapter
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Buy) As ViewModels.BuyRowViewModel
      Return New ViewModels.BuyRowViewModel With {
        .Seller = GetSellerViewModel(Model),
        .Date = Model.DateCreated,
        .Id = Model.Id,
        .Identifier = Model.Identifier,
        .Item = GetItemViewModel(Model),
        .Price = Model.Price,
        .Quantity = Model.ItemCollection.Sum(Function(x) x.Quantity),
        .Status = Model.Status.Value
      }
    End Function

    ''' <summary>
    ''' Returns Nothing when the buy has no items. When there are several items, only the first
    ''' item's title is shown.
    ''' </summary>
    Private Function GetItemViewModel(ByVal Model As Ralvaro.Platform.Database.Buy) As String
      If Model.ItemCollection.Any Then
        Return Model.ItemCollection.First.Title
      Else
        Return Nothing
      End If
    End Function

    ''' <summary>
    ''' A company made only of whitespace counts as empty. Trim removes the leftover space when one
    ''' name part is missing; for example, Name "Jan" with an empty Surname gives "Jan".
    ''' </summary>
    Private Function GetSellerViewModel(ByVal Model As Ralvaro.Platform.Database.Buy) As String
      If String.IsNullOrWhiteSpace(Model.Company) Then
        Return String.Format("{0} {1}", Model.Name, Model.Surname).Trim
      Else
        Return Model.Company
      End If
    End Function
  End Class
End Namespace
