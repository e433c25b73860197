Imports Ralvaro.Platform.Database

Namespace Controllers.Form

	''' <summary>
	''' Customer card. E-mail, phones and IDs are written to the customer straight from the form's
	''' change events; the two addresses and the score are saved from the view model on OK. The
	''' customer's sells and parcels open in their lists, in the card's context.
	''' </summary>
	Friend Class CustomerFormController : Inherits FormController(Of Ralvaro.Platform.Database.Customer, ViewModels.CustomerViewModel)

		''' <summary>
		''' One adapter serves both addresses; the AddressType argument picks the invoice or the
		''' postage fields.
		''' </summary>
		Private ReadOnly AddressAdapter As New Adapters.CustomerAddressViewModelAdapter
		Private ReadOnly SellCollectionFormController As Collection.Interim.Customer.SellCollectionFormController
		Private ReadOnly ParcelCollectionFormController As Collection.Interim.Customer.ParcelCollectionFormController
		Private ReadOnly ParcelCreateController As Controllers.Collection.Entity.Customer.ParcelCreateHandler

		Protected Overrides Property FormLocation As Point
			Get
				Return My.Settings.frmCustomerLocation
			End Get
			Set(Value As Point)
				My.Settings.frmCustomerLocation = Value
			End Set
		End Property

		Public Sub New(DB As Context)
			MyBase.New(DB)
			' The three helpers are made once, with this card's context, and reused for every
			' request.
			SellCollectionFormController = New Collection.Interim.Customer.SellCollectionFormController(DB)
			ParcelCollectionFormController = New Collection.Interim.Customer.ParcelCollectionFormController(DB)
			ParcelCreateController = New Controllers.Collection.Entity.Customer.ParcelCreateHandler(DB)
		End Sub

		Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.CustomerViewModel)
			Dim Form As New Forms.CustomerForm
			AddHandler Form.MailChanged, AddressOf Me.Form_MailChanged
			AddHandler Form.Phone1Changed, AddressOf Me.Form_Phone1Changed
			AddHandler Form.Phone2Changed, AddressOf Me.Form_Phone2Changed
			AddHandler Form.IcoChanged, AddressOf Me.Form_IcoChanged
			AddHandler Form.DicChanged, AddressOf Me.Form_DicChanged
			AddHandler Form.SellRequest, AddressOf Me.Form_SellRequest
			AddHandler Form.ParcelCreateRequest, AddressOf Me.Form_ParcelCreateRequest
			AddHandler Form.ParcelModifyRequest, AddressOf Me.Form_ParcelModifyRequest
			Return Form
		End Function

		''' <summary>
		''' Contacts are copied into the view model only to fill the form; they go back through the
		''' change handlers, while the addresses and the score go back only through SaveViewModel.
		''' </summary>
		Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Customer) As ViewModels.CustomerViewModel
			Return New ViewModels.CustomerViewModel() With {
					.InvoiceAddress = AddressAdapter.GetViewModel(Model, Adapters.CustomerAddressViewModelAdapter.AddressType.Invoice, DB),
					.PostageAddress = AddressAdapter.GetViewModel(Model, Adapters.CustomerAddressViewModelAdapter.AddressType.Postage, DB),
					.Email = Model.Email,
					.Phone1 = Model.Phone1,
					.Phone2 = Model.Phone2,
					.Ico = Model.Ico,
					.Dic = Model.Dic,
					.Score = Model.Score
				}
		End Function

		''' <summary>
		''' Both addresses are saved each time, and Score is overwritten even when it is unchanged.
		''' </summary>
		Protected Overrides Sub SaveViewModel(ViewModel As ViewModels.CustomerViewModel, Model As Ralvaro.Platform.Database.Customer)
			With ViewModel
				AddressAdapter.SaveViewModel(Model, Adapters.CustomerAddressViewModelAdapter.AddressType.Invoice, .InvoiceAddress)
				AddressAdapter.SaveViewModel(Model, Adapters.CustomerAddressViewModelAdapter.AddressType.Postage, .PostageAddress)
				Model.Score = .Score
			End With
		End Sub

		Private Sub Form_MailChanged(Sender As Forms.CustomerForm, Value As String)
			' Each of these handlers writes into the entity on every change, so the value is on
			' the customer before OK is pressed.
			Model.Email = Value
		End Sub
		Private Sub Form_Phone1Changed(Sender As Forms.CustomerForm, Value As String)
			Model.Phone1 = Value
		End Sub
		Private Sub Form_Phone2Changed(Sender As Forms.CustomerForm, Value As String)
			Model.Phone2 = Value
		End Sub
		Private Sub Form_IcoChanged(Sender As Forms.CustomerForm, Value As String)
			Model.Ico = Value
		End Sub
		Private Sub Form_DicChanged(Sender As Forms.CustomerForm, Value As String)
			Model.Dic = Value
		End Sub
		Private Sub Form_SellRequest(Sender As Forms.CustomerForm, e As EventArgs)
			' The customer entity itself is passed, not its view model.
			SellCollectionFormController.ShowDialog(Model)
		End Sub
		Private Sub Form_ParcelCreateRequest(Sender As Forms.CustomerForm, e As EventArgs)
			' Create makes a new parcel for this customer, while the modify request opens the list
			' of existing ones.
			ParcelCreateController.Create(Model)
		End Sub
		Private Sub Form_ParcelModifyRequest(Sender As Forms.CustomerForm, e As EventArgs)
			ParcelCollectionFormController.ShowDialog(Model)
		End Sub

	End Class

End Namespace
