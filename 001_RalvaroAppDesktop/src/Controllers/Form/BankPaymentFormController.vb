Imports Ralvaro.Platform.Database

Namespace Controllers.Form

	''' <summary>
	''' Bank payment editor. The fields are written to the payment straight from the form's change
	''' events; the requests pair the payment with an order or an invoice, pick the receiving
	''' account and issue a tax document for the payment.
	''' </summary>
	Friend Class BankPaymentFormController : Inherits PaymentFormController(Of ViewModels.BankPaymentViewModel)

		Protected Overrides Property FormLocation As Point
			Get
				Return My.Settings.frmPaymentLocation
			End Get
			Set(Value As Point)
				My.Settings.frmPaymentLocation = Value
			End Set
		End Property

		Public Sub New(DB As Context)
			MyBase.New(DB)
		End Sub

		''' <summary>
		''' The base controller holds the entity as Payment; this cast assumes the edited entity is
		''' a BankPayment, and any other payment kind would throw InvalidCastException on first
		''' access.
		''' </summary>
		Private ReadOnly Property Payment As BankPayment
			Get
				Return DirectCast(Model, BankPayment)
			End Get
		End Property

		Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.BankPaymentViewModel)
			Dim Form As New Forms.BankPaymentForm
			' Each field handler writes into the entity at once, as the user types; this
			' controller overrides no SaveViewModel, so these handlers are how the field values
			' reach the payment.
			AddHandler Form.AmountChanged, Sub(Sender, Value) Payment.Amount = Value
			AddHandler Form.DateChanged, Sub(Sender, Value) Payment.Date = Value
			AddHandler Form.SenderNameChanged, Sub(Sender, Value) Payment.FromName = Value
			AddHandler Form.SenderAccountChanged, Sub(Sender, Value) Payment.FromAccount = Value
			AddHandler Form.SenderBankChanged, Sub(Sender, Value) Payment.FromBank = Value
			AddHandler Form.VariableSymbolChanged, Sub(Sender, Value) Payment.Variab = Value
			AddHandler Form.MessageChanged, Sub(Sender, Value) Payment.Message = Value
			' The form is rebuilt only when the pick succeeded: SelectSell and SelectInvoice
			' return False on cancel and leave both the payment and the form unchanged.
			AddHandler Form.SellRemunerationRequest, Sub(Sender, e) If SelectSell() Then Sender.ViewModel = GetViewModel(Payment)
			AddHandler Form.InvoiceRemunerationRequest, Sub(Sender, e) If SelectInvoice() Then Sender.ViewModel = GetViewModel(Payment)
			AddHandler Form.ShowRemunerationRequest, AddressOf Form_ShowRemunerationRequest
			AddHandler Form.RemoveRemunerationRequest, AddressOf Form_RemoveRemunerationRequest
			AddHandler Form.BankAccountRequest, AddressOf Form_BankAccountRequest
			AddHandler Form.TaxInvoiceRequest, AddressOf Form_TaxInvoiceRequest
			Return Form
		End Function

		''' <summary>
		''' Builds a new view model from the entity each time, and every request handler assigns it
		''' to Sender.ViewModel after changing the payment. The sender account is always present,
		''' while the receiving account is Nothing until one is chosen. TaxInvoiceEnabled example:
		''' an amount of 500 tied to an order with no tax document gives True; the same payment tied
		''' only to an invoice, with an amount of 0, or already holding a tax document gives False.
		''' </summary>
		Protected Overrides Function GetViewModel(Model As Payment) As ViewModels.BankPaymentViewModel
			Dim Payment = DirectCast(Model, BankPayment)
			Return New ViewModels.BankPaymentViewModel With {
					.Amount = Payment.Amount,
					.Date = Payment.Date,
					.BankAccount = If(Payment.BankAccount Is Nothing, Nothing, New ViewModels.BankAccountViewModel With {.Account = Payment.BankAccount.Account, .Bank = Payment.BankAccount.Bank}),
					.SenderAccount = New ViewModels.BankAccountViewModel With {.Account = Payment.FromAccount, .Bank = Payment.FromBank},
					.SenderName = Payment.FromName,
					.Variab = Payment.Variab,
					.Message = Payment.Message,
					.Remuneration = GetRemunerationViewModel(Payment),
					.TaxInvoiceEnabled = Payment.Sell IsNot Nothing AndAlso Payment.TaxInvoice Is Nothing AndAlso Payment.Amount > 0
				}
		End Function

		''' <summary>
		''' Rebuilt after the dialog so the remuneration box shows the order's or invoice's values
		''' as they were left there.
		''' </summary>
		Private Sub Form_ShowRemunerationRequest(Sender As Forms.BankPaymentForm, e As EventArgs)
			ShowRemuneration()
			Sender.ViewModel = GetViewModel(Payment)
		End Sub

		''' <summary>
		''' Once both links are cleared, GetRemunerationViewModel returns Nothing and
		''' TaxInvoiceEnabled turns False because Sell is Nothing.
		''' </summary>
		Private Sub Form_RemoveRemunerationRequest(Sender As Forms.BankPaymentForm, e As EventArgs)
			RemoveRemuneration()
			Sender.ViewModel = GetViewModel(Payment)
		End Sub

		Private Sub Form_BankAccountRequest(Sender As Forms.BankPaymentForm, e As EventArgs)
			' The selection list returns Nothing on cancel; otherwise the key and the navigation
			' property are both set so they agree.
			Dim Account = New frmSelectListSpecification(New Forms.Select.BankAccountSpecification(DB)).GetSelectedEntity(Of Ralvaro.Model.BankAccount)()
			If Account IsNot Nothing Then
				Payment.IdAccount = Account.Id
				Payment.BankAccount = Account
				Sender.ViewModel = GetViewModel(Payment)
			End If
		End Sub

		''' <summary>
		''' Issues a tax document for this payment of its order; it is saved with the payment.
		''' </summary>
		Private Sub Form_TaxInvoiceRequest(Sender As Forms.BankPaymentForm, e As EventArgs)
			' Without a prefix for tax documents nothing is issued and the form stays as it is.
			Dim Prefix = New Invoice.InvoicePrefixResolver(DB).Resolve(Ralvaro.Model.InvoiceType.Tax)
			If Prefix Is Nothing Then Return

			' The number is reserved before the dialog so the new document carries it while being
			' edited.
			Dim Identifier = Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB)
			Dim TaxInvoice = New Factories.InvoiceFactory().CreateTaxInvoice(Identifier, Prefix, Payment.Sell, Payment, DB)
			If New InvoiceFormController(DB).ShowDialog(TaxInvoice) = DialogResult.OK Then
				DB.Invoice.Add(TaxInvoice)
			Else
				' On cancel the reserved number is released again, and the document is not added
				' to DB.Invoice.
				Ralvaro.Platform.InvoiceNumberHelper.ReleaseIdentifier(Identifier, Prefix.Id, DB)
			End If
			' Rebuilt in both outcomes so TaxInvoiceEnabled follows whether the payment now holds
			' a tax document.
			Sender.ViewModel = GetViewModel(Payment)
		End Sub

	End Class

End Namespace
