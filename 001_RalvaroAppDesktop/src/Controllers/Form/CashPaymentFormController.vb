Imports Ralvaro.Platform.Database

Namespace Controllers.Form

	''' <summary>
	''' Cash payment (receipt) editor. Amount, date and contacts are written to the payment straight
	''' from the form's change events, the address is saved from the view model; the receipt is
	''' printed or saved as PDF from the form.
	''' </summary>
	Friend Class CashPaymentFormController : Inherits PaymentFormController(Of ViewModels.CashPaymentViewModel)

		''' <summary>
		''' Address fields are not written by change events; this adapter copies them from the
		''' payment into the view model and back, so SaveViewModel has to run before any rebuild or
		''' the typed address is lost.
		''' </summary>
		Private ReadOnly AddressAdapter As New Adapters.SimpleAddressViewModelAdapter

		Protected Overrides Property FormLocation As Point
			Get
				Return My.Settings.CashPaymentFormLocation
			End Get
			Set(Value As Point)
				My.Settings.CashPaymentFormLocation = Value
			End Set
		End Property

		Public Sub New(DB As Context)
			MyBase.New(DB)
		End Sub

		Private ReadOnly Property Payment As CashPayment
			Get
				' The cast assumes the edited entity is a CashPayment; another payment kind would
				' throw InvalidCastException here.
				Return DirectCast(Model, CashPayment)
			End Get
		End Property

		Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.CashPaymentViewModel)
			Dim Form As New Forms.CashPaymentForm With {.DB = DB}
			AddHandler Form.AmountChanged, Sub(Sender, Value) Payment.Amount = Value
			AddHandler Form.DateChanged, Sub(Sender, Value) Payment.Date = Value
			AddHandler Form.DicChanged, Sub(Sender, Value) Payment.Dic = Value
			AddHandler Form.IcoChanged, Sub(Sender, Value) Payment.Ico = Value
			AddHandler Form.MailChanged, Sub(Sender, Value) Payment.Email = Value
			AddHandler Form.PhoneChanged, Sub(Sender, Value) Payment.Phone = Value
			' A cancelled pick passes False, and Reload then leaves the form, with its unsaved
			' address, as it is.
			AddHandler Form.RemunerationSellRequest, Sub(Sender, e) Reload(Sender, SelectSell())
			AddHandler Form.RemunerationInvoiceRequest, Sub(Sender, e) Reload(Sender, SelectInvoice())
			AddHandler Form.RemunerationShowRequest, AddressOf Form_RemunerationShowRequest
			AddHandler Form.RemunerationRemoveRequest, AddressOf Form_RemunerationRemoveRequest
			AddHandler Form.CustomerSelectRequest, AddressOf Form_CustomerSelectRequest
			AddHandler Form.CustomerRemoveRequest, AddressOf Form_CustomerRemoveRequest
			AddHandler Form.PrintRequest, AddressOf Form_PrintRequest
			AddHandler Form.PdfRequest, AddressOf Form_PdfRequest
			Return Form
		End Function

		''' <summary>
		''' With a linked customer the address is locked and the remove button enabled; without one
		''' the address is free to edit and there is nothing to remove.
		''' </summary>
		Protected Overrides Function GetViewModel(Model As Payment) As ViewModels.CashPaymentViewModel
			Dim Payment = DirectCast(Model, CashPayment)
			Return New ViewModels.CashPaymentViewModel With {
					.Amount = Payment.Amount,
					.Date = Payment.Date,
					.Address = AddressAdapter.GetViewModel(Payment, DB),
					.AddressEnabled = Payment.Customer Is Nothing,
					.CustomerRemoveEnabled = Payment.Customer IsNot Nothing,
					.Remuneration = GetRemunerationViewModel(Payment),
					.Email = Payment.Email,
					.Phone = Payment.Phone,
					.Ico = Payment.Ico,
					.Dic = Payment.Dic
				}
		End Function

		''' <summary>
		''' Only the address is saved here; amount, date, contacts and IDs are already on the entity
		''' from the change handlers.
		''' </summary>
		Protected Overrides Sub SaveViewModel(ViewModel As ViewModels.CashPaymentViewModel, Model As Payment)
			AddressAdapter.SaveViewModel(DirectCast(Model, CashPayment), ViewModel.Address)
		End Sub

		''' <summary>
		''' The address typed so far goes to the payment first, so the rebuilt view model keeps it.
		''' </summary>
		Private Sub Reload(Sender As Forms.CashPaymentForm, Changed As Boolean)
			If Not Changed Then Return
			SaveViewModel(Sender.ViewModel, Payment)
			Sender.ViewModel = GetViewModel(Payment)
		End Sub

		Private Sub Form_RemunerationShowRequest(Sender As Forms.CashPaymentForm, e As EventArgs)
			' The address is saved before the linked editor opens because the rebuild afterwards
			' reads it from the payment.
			SaveViewModel(Sender.ViewModel, Payment)
			ShowRemuneration()
			Sender.ViewModel = GetViewModel(Payment)
		End Sub

		Private Sub Form_RemunerationRemoveRequest(Sender As Forms.CashPaymentForm, e As EventArgs)
			RemoveRemuneration()
			Reload(Sender, True)
		End Sub

		''' <summary>
		''' The payer's details come from the chosen customer's invoice address and contacts.
		''' </summary>
		Private Sub Form_CustomerSelectRequest(Sender As Forms.CashPaymentForm, e As EventArgs)
			Dim Customer = New Forms.SelectForm("customer", DB, Nothing).GetSelectedEntity(Of Customer)()
			' Cancelling the customer pick leaves the payment untouched.
			If Customer Is Nothing Then Return
			' The chosen customer's invoice address, e-mail, first phone and IDs overwrite
			' whatever was typed for the payer.
			With Payment
				.Customer = Customer
				.Company = Customer.InvCompany
				.Name = Customer.InvName
				.Surname = Customer.InvSurname
				.Street = Customer.InvStreet
				.City = Customer.InvCity
				.Zip = Customer.InvZip
				.Country = Customer.InvCountry
				.Email = Customer.Email
				.Phone = Customer.Phone1
				.Ico = Customer.Ico
				.Dic = Customer.Dic
			End With
			' Not through Reload: saving the form's old address first would overwrite the address
			' just copied from the customer.
			Sender.ViewModel = GetViewModel(Payment)
		End Sub

		Private Sub Form_CustomerRemoveRequest(Sender As Forms.CashPaymentForm, e As EventArgs)
			' Both the navigation and the key are cleared; the copied address and contacts stay on
			' the payment, and the address becomes editable again because AddressEnabled follows
			' Customer Is Nothing.
			Payment.Customer = Nothing
			Payment.IdCustomer = Nothing
			Reload(Sender, True)
		End Sub

		Private Sub Form_PrintRequest(Sender As Forms.CashPaymentForm, Template As DocumentTemplate, e As EventArgs)
			' Saved first so the printout carries the address now in the form.
			SaveViewModel(Sender.ViewModel, Payment)
			Call New Platform.Drawing.PrintingController(DB).Execute(Payment, Template)
		End Sub

		''' <summary>
		''' One receipt template is used without asking; with none or several the user picks.
		''' </summary>
		Private Sub Form_PdfRequest(Sender As Forms.CashPaymentForm, e As EventArgs)
			SaveViewModel(Sender.ViewModel, Payment)
			Dim Specification As New Forms.Select.TemplatePrint.PDF.PaymentSpecification(DB)
			' Example: exactly one template is used directly; with none or two the list opens, and
			' cancelling it yields Nothing, so no PDF is made.
			Dim Template = If(Specification.GetResult().Count = 1, Specification.GetResult()(0), New frmSelectListSpecification(Specification).GetSelectedEntity())
			If Template IsNot Nothing Then
				Call New Platform.Drawing.PdfHandler(DB).Execute(Payment, DirectCast(Template, DocumentTemplate))
			End If
		End Sub

	End Class

End Namespace
