' Edits an invoice through a form whose change events write straight into the Model held by the
' FormController base. Before the dialog opens, the items are renumbered. The view model is then
' built from the invoice, its items and the invoice's prefix type. Item add, edit and remove
' requests, and payment requests, run SaveViewModel first so the form's address is kept. After a
' change they rebuild the whole view model from the Model, because the form only shows what
' GetViewModel produced.
Imports System.ComponentModel
Imports Ralvaro.Platform.Database

Namespace Controllers.Form

	Friend Class InvoiceFormController : Inherits FormController(Of Ralvaro.Platform.Database.Invoice, App.Desktop.ViewModels.InvoiceViewModel)

		Private ReadOnly AddressAdapter As New Adapters.SimpleAddressViewModelAdapter
		Private ReadOnly InvoiceTypeAdapter As New Adapters.InvoiceTypeViewModelAdapter
		Private ReadOnly InvoiceRowAdapter As New Adapters.InvoiceRowViewModelAdapter
		Private ReadOnly InvoiceItemFactory As New Factories.InvoiceItemFactory
		Private ReadOnly InvoiceNumberFactory As New Factories.InvoiceNumberFactory
		Private ReadOnly ItemFormController As InvoiceItemFormController
		''' <summary>
		''' Pairs each invoice item with the row view model built for it. A clicked row can then be
		''' turned back into its item, and a new item into the row to select.
		''' </summary>
		Private ReadOnly ItemViewModelMapper As New WinFormToolkit.ViewModelMapper(Of InvoiceItem, App.Desktop.ViewModels.InvoiceItemRowViewModel)

		''' <summary>
		''' Window placement is stored in application settings under keys used only by the invoice
		''' form.
		''' </summary>
		Protected Overrides Property FormLocation As Point
			Get
				Return My.Settings.InvoiceFormLocation
			End Get
			Set(Value As Point)
				My.Settings.InvoiceFormLocation = Value
			End Set
		End Property
		Protected Overrides Property FormSize As Size
			Get
				Return My.Settings.InvoiceFormSize
			End Get
			Set(Value As Size)
				My.Settings.InvoiceFormSize = Value
			End Set
		End Property
		Protected Overrides Property FormWindowState As FormWindowState
			Get
				Return My.Settings.InvoiceFormState
			End Get
			Set(Value As FormWindowState)
				My.Settings.InvoiceFormState = Value
			End Set
		End Property

		Public Sub New(DB As Context)
			MyBase.New(DB)
			Me.ItemFormController = New InvoiceItemFormController(Me.DB)
		End Sub

		''' <summary>
		''' Renumbers items 1..n, ordered by their current Sequence and then by their sell item's
		''' Sequence (0 when there is none). For example, three items with sequences 5, 5 and 9,
		''' where the two 5s link to sell items 2 and 1, become 2, 1 and 3.
		''' </summary>
		Public Overrides Function ShowDialog(Model As Ralvaro.Platform.Database.Invoice) As DialogResult
			Dim i As Integer = 1
			For Each Item In Model.ItemCollection.OrderBy(Function(x) x.Sequence).ThenBy(Function(x) If(x.SellItem Is Nothing, 0, x.SellItem.Sequence))
				Item.Sequence = i
				i += 1
			Next

			Return MyBase.ShowDialog(Model)
		End Function

		''' <summary>
		''' Handlers are attached to each new form, and every one of them acts on the shared Model.
		''' </summary>
		Protected Overrides Function CreateForm() As App.Desktop.Forms.IForm(Of App.Desktop.ViewModels.InvoiceViewModel)
			Dim Form As New App.Desktop.Forms.InvoiceForm
			AddHandler Form.CreateDateChanged, AddressOf Me.Form_CreateDateChanged
			AddHandler Form.DicChanged, AddressOf Me.Form_DicChanged
			AddHandler Form.DueDateChanged, AddressOf Me.Form_DueDateChanged
			AddHandler Form.IcoChanged, AddressOf Me.Form_IcoChanged
			AddHandler Form.NoteChanged, AddressOf Me.Form_NoteChanged
			AddHandler Form.TaxDateChanged, AddressOf Me.Form_TaxDateChanged
			AddHandler Form.AddNewItemRequest, AddressOf Me.Form_AddNewItemRequest
			AddHandler Form.AddSellItemRequest, AddressOf Me.Form_AddSellItemRequest
			AddHandler Form.EditItemRequest, AddressOf Me.Form_EditItemRequest
			AddHandler Form.RemoveItemRequest, AddressOf Me.Form_RemoveItemRequest
			AddHandler Form.PaymentRequest, AddressOf Me.Form_PaymentRequest
			Return Form
		End Function
		''' <summary>
		''' Selling from the sell document is offered only when the invoice has a Sell, and payments
		''' only when the prefix type is not Tax. The number is built from the invoice by the
		''' factory rather than read from a field.
		''' </summary>
		Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Invoice) As App.Desktop.ViewModels.InvoiceViewModel
			Return New App.Desktop.ViewModels.InvoiceViewModel() With {
					.Address = AddressAdapter.GetViewModel(Model, DB),
					.Ico = Model.Ico,
					.Dic = Model.Dic,
					.DateCreated = Model.DateCreated,
					.DateTaxed = Model.DateTaxed,
					.DateDue = Model.DateDue,
					.Items = GetViewModel(Model.ItemCollection),
					.Note = Model.Note,
					.Number = InvoiceNumberFactory.Create(Model),
					.Text = InvoiceTypeAdapter.GetViewModel(Model.Prefix.Type),
					.SellEnabled = Model.Sell IsNot Nothing,
					.PaymentEnabled = Model.Prefix.Type <> Ralvaro.Model.InvoiceType.Tax
				}
		End Function
		''' <summary>
		''' Only the address is copied back, because the other fields reach the Model through the
		''' change handlers as they are edited.
		''' </summary>
		Protected Overrides Sub SaveViewModel(ViewModel As App.Desktop.ViewModels.InvoiceViewModel, Model As Ralvaro.Platform.Database.Invoice)
			With ViewModel
				AddressAdapter.SaveViewModel(Model, .Address)
			End With
		End Sub

		Private Function CreateInvoiceItem(Invoice As Ralvaro.Platform.Database.Invoice) As InvoiceItem
			Dim Item = DB.InvoiceItem.Create()
			Item.Invoice = Invoice
			Return Item
		End Function
		''' <summary>
		''' Builds a new list each time and registers every item/row pair with the mapper, so the
		''' rows found later by GetModel belong to this list.
		''' </summary>
		Private Overloads Function GetViewModel(Items As IEnumerable(Of InvoiceItem)) As BindingList(Of App.Desktop.ViewModels.InvoiceItemRowViewModel)
			Dim Output As New BindingList(Of App.Desktop.ViewModels.InvoiceItemRowViewModel)
			For Each Model As InvoiceItem In Items
				Dim ViewModel As New App.Desktop.ViewModels.InvoiceItemRowViewModel() With {
					.Price = Model.Price,
					.Quantity = Model.Quantity,
					.Sequence = Model.Sequence,
					.Title = Model.Title
				}
				ItemViewModelMapper.SetViewModel(Model, ViewModel)
				Output.Add(ViewModel)
			Next
			Return Output
		End Function

		''' <summary>
		''' The due date follows the creation date only while it is exactly 14 days after the old
		''' creation date. For example, created on the 1st and due on the 15th: moving creation to
		''' the 3rd sets due to the 17th. The old date must be compared before DateCreated is
		''' overwritten.
		''' </summary>
		Private Sub Form_CreateDateChanged(Sender As Forms.InvoiceForm, Value As Date)
			If Model.DateDue = Model.DateCreated.AddDays(14) Then
				Model.DateDue = Value.AddDays(14)
				Sender.LoadDueDateViewModel(Model.DateDue)
			End If
			Model.DateCreated = Value
		End Sub
		Private Sub Form_DicChanged(Sender As Forms.InvoiceForm, Value As String)
			Model.Dic = Value
		End Sub
		Private Sub Form_DueDateChanged(Sender As Forms.InvoiceForm, Value As Date)
			Model.DateDue = Value
		End Sub
		Private Sub Form_IcoChanged(Sender As Forms.InvoiceForm, Value As String)
			Model.Ico = Value
		End Sub
		Private Sub Form_NoteChanged(Sender As Forms.InvoiceForm, Value As String)
			Model.Note = Value
		End Sub
		Private Sub Form_TaxDateChanged(Sender As Forms.InvoiceForm, Value As Date)
			Model.DateTaxed = Value
		End Sub
		''' <summary>
		''' The new item is added to the invoice only when the item dialog returns OK. The view
		''' model is then rebuilt and the new row selected.
		''' </summary>
		Private Sub Form_AddNewItemRequest(Sender As Forms.InvoiceForm, e As EventArgs)
			Me.SaveViewModel(Sender.ViewModel, Me.Model)
			Dim Item = DB.InvoiceItem.Create
			If Me.ItemFormController.ShowDialog(Item) = DialogResult.OK Then
				Me.Model.ItemCollection.Add(Item)
				Sender.ViewModel = Me.GetViewModel(Me.Model)
				Sender.ViewModel.SelectedItem = Me.ItemViewModelMapper.GetViewModel(Item)
			End If
		End Sub
		''' <summary>
		''' Offers only the items of this invoice's Sell, which the form enables only when Sell is
		''' present. Nothing happens if no item is chosen.
		''' </summary>
		Private Sub Form_AddSellItemRequest(Sender As Forms.InvoiceForm, e As EventArgs)
			Me.SaveViewModel(Sender.ViewModel, Me.Model)
			Dim SelectedSellItem = New Forms.SelectBasicForm("sell_item", Me.Model.Sell.ItemCollection.ToList).GetSelectedEntity(Of SellItem)()
			If SelectedSellItem IsNot Nothing Then
				Dim Item = InvoiceItemFactory.Create(SelectedSellItem, Me.Model.Prefix.Type, DB)
				Item.Invoice = Me.Model
				If Me.ItemFormController.ShowDialog(Item) = DialogResult.OK Then
					Me.Model.ItemCollection.Add(Item)
					Sender.ViewModel = Me.GetViewModel(Me.Model)
					Sender.ViewModel.SelectedItem = Me.ItemViewModelMapper.GetViewModel(Item)
				End If
			End If
		End Sub
		''' <summary>
		''' The item is edited in place, so on OK only the view model needs rebuilding.
		''' </summary>
		Private Sub Form_EditItemRequest(Row As App.Desktop.ViewModels.InvoiceItemRowViewModel, Sender As Forms.InvoiceForm, e As EventArgs)
			Me.SaveViewModel(Sender.ViewModel, Me.Model)
			Dim Item = Me.ItemViewModelMapper.GetModel(Row)
			If Me.ItemFormController.ShowDialog(Item) = DialogResult.OK Then
				Sender.ViewModel = Me.GetViewModel(Me.Model)
				Sender.ViewModel.SelectedItem = Me.ItemViewModelMapper.GetViewModel(Item)
			End If
		End Sub
		''' <summary>
		''' Removes the item from both the invoice's collection and the context's local set, with no
		''' prompt.
		''' </summary>
		Private Sub Form_RemoveItemRequest(Row As App.Desktop.ViewModels.InvoiceItemRowViewModel, Sender As Forms.InvoiceForm, e As EventArgs)
			Me.SaveViewModel(Sender.ViewModel, Me.Model)
			Dim Item = Me.ItemViewModelMapper.GetModel(Row)
			Me.Model.ItemCollection.Remove(Item)
			Me.DB.InvoiceItem.Local.Remove(Item)
			Sender.ViewModel = Me.GetViewModel(Me.Model)
		End Sub
		''' <summary>
		''' The view model is rebuilt whatever the payment dialog returns.
		''' </summary>
		Private Sub Form_PaymentRequest(Sender As Forms.InvoiceForm, e As EventArgs)
			Me.SaveViewModel(Sender.ViewModel, Me.Model)
			Dim Controller As New Collection.Interim.Invoice.PaymentCollectionFormController(DB)
			Controller.ShowDialog(Me.Model)
			Sender.ViewModel = Me.GetViewModel(Me.Model)
		End Sub

	End Class

End Namespace
