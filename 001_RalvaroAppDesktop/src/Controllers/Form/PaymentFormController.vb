Imports Ralvaro.Platform.Database

Namespace Controllers.Form

	''' <summary>
	''' What the bank and cash payment editors share: the order or invoice the payment pays
	''' (its remuneration), chosen, shown or removed from the form.
	''' </summary>
	Friend MustInherit Class PaymentFormController(Of TViewModel) : Inherits FormController(Of Payment, TViewModel)

		Private ReadOnly InvoiceNumberFactory As New Factories.InvoiceNumberFactory
		Private ReadOnly InvoiceTypeAdapter As New Adapters.InvoiceTypeViewModelAdapter

		Public Sub New(DB As Context)
			MyBase.New(DB)
		End Sub

		''' <summary>
		''' The order the payment belongs to, else its invoice, else Nothing.
		''' </summary>
		Protected Function GetRemunerationViewModel(Payment As Payment) As ViewModels.IViewModel
			If Payment.Sell IsNot Nothing Then
				Dim Sell = Payment.Sell
				Return New ViewModels.Payment.SellGroupBoxViewModel With {.Id = Sell.Id, .Title = Sell.FirstItemTitle, .Name = Sell.FullInvName, .Login = Sell.ShopAukroLogin, .Variab = Sell.Variab, .Price = Sell.Price, .AmountToPay = Sell.AmountToPay}
			ElseIf Payment.Invoice IsNot Nothing Then
				Dim Invoice = Payment.Invoice
				Return New ViewModels.Payment.InvoiceGroupBoxViewModel With {.Number = InvoiceNumberFactory.Create(Invoice), .Title = InvoiceTypeAdapter.GetViewModel(Invoice.Prefix.Type), .Name = If(Invoice.Company <> String.Empty, Invoice.Company, Invoice.Name & " " & Invoice.Surname), .Price = Invoice.Value, .AmountToPay = Invoice.Value - Invoice.PaymentCollection.Sum(Function(x) x.Amount)}
			End If
			Return Nothing
		End Function

		''' <summary>
		''' The payment moves to the chosen order and leaves its invoice. False when nothing is chosen.
		''' </summary>
		Protected Function SelectSell() As Boolean
			Dim Sell = New Forms.SelectForm("sell", DB, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Sell)()
			If Sell Is Nothing Then Return False
			RemoveRemuneration()
			Model.Load("sell", Sell, DB)
			Return True
		End Function

		Protected Function SelectInvoice() As Boolean
			Dim Invoice = New Forms.SelectForm("invoice", DB, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Invoice)()
			If Invoice Is Nothing Then Return False
			RemoveRemuneration()
			Model.IdInvoice = Invoice.Id
			Model.IdInvoicePrefix = Invoice.IdPrefix
			Model.Invoice = Invoice
			Return True
		End Function

		''' <summary>
		''' Opens the order or the invoice the payment pays in its editor, in this context.
		''' </summary>
		Protected Sub ShowRemuneration()
			If Model.Sell IsNot Nothing Then
				Call New SellFormController(DB).ShowDialog(Model.Sell)
			ElseIf Model.Invoice IsNot Nothing Then
				Call New InvoiceFormController(DB).ShowDialog(Model.Invoice)
			End If
		End Sub

		Protected Sub RemoveRemuneration()
			Model.IdOrder = Nothing
			Model.Sell = Nothing
			Model.IdInvoice = Nothing
			Model.IdInvoicePrefix = Nothing
			Model.Invoice = Nothing
		End Sub

	End Class

End Namespace
