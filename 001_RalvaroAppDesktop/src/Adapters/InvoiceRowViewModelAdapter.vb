' Builds an invoice list row. The invoice number comes from InvoiceNumberFactory and the type
' label from InvoiceTypeViewModelAdapter. The payment status comes from comparing the total of the
' invoice's payments with its value.
Namespace Adapters
  Friend Class InvoiceRowViewModelAdapter
#Region "Constants & Readonly"
    Private ReadOnly NumberFactory As New Ralvaro.Platform.Database.Factories.InvoiceNumberFactory
    Private ReadOnly TypeAdapter As New Adapters.InvoiceTypeViewModelAdapter
#End Region

#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Invoice, ByVal DB As Model.Context) As ViewModels.InvoiceRowViewModel
      Return New ViewModels.InvoiceRowViewModel With {
        .DateCreated = Model.DateCreated,
        .DateTaxed = Model.DateTaxed,
        .Number = NumberFactory.Create(Model),
        .Price = Model.Value,
        .Status = GetStatusViewModel(Model),
        .Type = TypeAdapter.GetViewModel(Model.Prefix.Type)
      }
    End Function

    ''' <summary>
    ''' With a value of 1000: 0 paid gives "Nezaplaceno", 400 gives "Částečně", 1000 gives
    ''' "Zaplaceno" and 1200 gives "Přeplaceno". Zero paid is checked first, so a zero-value invoice
    ''' with no payments reads as "Nezaplaceno", not "Zaplaceno".
    ''' </summary>
    Private Function GetStatusViewModel(ByVal Model As Ralvaro.Platform.Database.Invoice) As String
      Dim InvoicePrice As Decimal = Model.Value
      Dim PaidPrice As Decimal = Model.PaymentCollection.Sum(Function(x) x.Amount)

      If PaidPrice = 0D Then Return "Nezaplaceno"
      If PaidPrice < InvoicePrice Then Return "Částečně"
      If PaidPrice = InvoicePrice Then Return "Zaplaceno"
      Return "Přeplaceno"
    End Function
#End Region
  End Class
End Namespace
