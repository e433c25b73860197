' Assembles a payment list row. Amount, date and id are copied directly. The account, sender and
' source labels come from three adapters that each check the payment's runtime subtype; they are
' created once per instance of this adapter. Any of those labels may be Nothing for an
' unrecognised subtype.
Namespace Adapters
  Friend Class PaymentRowViewModelAdapter
#Region "Constants & Readonly"
    Private ReadOnly AccountNameAdapter As New Adapters.PaymentAccountNameViewModelAdapter
    Private ReadOnly SenderNameAdapter As New Adapters.PaymentSenderNameViewModelAdapter
    Private ReadOnly SourceNameAdapter As New Adapters.PaymentSourceNameViewModelAdapter
#End Region

#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Payment, ByVal DB As Model.Context) As ViewModels.PaymentRowViewModel
      Return New ViewModels.PaymentRowViewModel With {
        .AccountName = AccountNameAdapter.GetViewModel(Model),
        .Amount = Model.Amount,
        .Date = Model.Date,
        .Id = Model.Id,
        .SenderName = SenderNameAdapter.GetViewModel(Model),
        .SourceName = SourceNameAdapter.GetViewModel(Model)
      }
    End Function
#End Region
  End Class
End Namespace
