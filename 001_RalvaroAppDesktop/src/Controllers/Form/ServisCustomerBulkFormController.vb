' Manages the dialog for a bulk servis customer record, keeping its window placement in
' application settings. The form is given the database context and the Model directly, and it
' raises three parcel requests. These go to a legacy parcel controller, a barcode helper, or a
' parcel collection dialog, with the first two tagged "servis_customer_bulk".
Imports Ralvaro.Platform.Database

Namespace Controllers.Form

	Friend Class ServisCustomerBulkFormController : Inherits FormController(Of CustomerServisBulk, App.Desktop.ViewModels.ServisCustomerBulkViewModel)

		Public Event ParcelAddRequest(Sender As Forms.Servis.CustomerForm)
		Public Event ParcelBarcodeRequest(Sender As Forms.Servis.CustomerForm)
		Public Event ParcelRequest(Sender As Forms.Servis.CustomerForm)

		Private ReadOnly ParcelCollectionFormController As Collection.Interim.ServisCustomerBulk.ParcelCollectionFormController
		Private ReadOnly ParcelLegacyController As ParcelController

		Protected Overrides Property FormLocation As Point
			Get
				Return My.Settings.frmServisCustomerBulkLocation
			End Get
			Set(Value As Point)
				My.Settings.frmServisCustomerBulkLocation = Value
			End Set
		End Property
		Protected Overrides Property FormSize As Size
			Get
				Return My.Settings.frmServisCustomerBulkSize
			End Get
			Set(Value As Size)
				My.Settings.frmServisCustomerBulkSize = Value
			End Set
		End Property
		Protected Overrides Property FormWindowState As FormWindowState
			Get
				Return My.Settings.frmServisCustomerBulkState
			End Get
			Set(Value As FormWindowState)
				My.Settings.frmServisCustomerBulkState = Value
			End Set
		End Property

		Public Sub New(DB As Context)
			MyBase.New(DB)
			Me.ParcelCollectionFormController = New Collection.Interim.ServisCustomerBulk.ParcelCollectionFormController(DB)
			Me.ParcelLegacyController = New ParcelController(DB)
		End Sub

		''' <summary>
		''' The form reads and edits the Model through DataSource, not through a view model.
		''' </summary>
		Protected Overrides Function CreateForm() As App.Desktop.Forms.IForm(Of App.Desktop.ViewModels.ServisCustomerBulkViewModel)
			Dim Form As New App.Desktop.Forms.Servis.CustomerBulkForm With {
				.Database = DB,
				.DataSource = Me.Model
			}
			AddHandler Form.ParcelAddRequest, AddressOf Me.Form_ParcelAddRequest
			AddHandler Form.ParcelBarcodeRequest, AddressOf Me.Form_ParcelBarcodeRequest
			AddHandler Form.ParcelRequest, AddressOf Me.Form_ParcelRequest
			Return Form
		End Function

		''' <summary>
		''' Returns an empty view model, since the form binds to the Model itself.
		''' </summary>
		Protected Overrides Function GetViewModel(Model As CustomerServisBulk) As App.Desktop.ViewModels.ServisCustomerBulkViewModel
			Return New App.Desktop.ViewModels.ServisCustomerBulkViewModel
		End Function

		Private Sub Form_ParcelAddRequest(Sender As Forms.Servis.CustomerBulkForm)
			' The tag tells the legacy controller which kind of record the parcel is linked to.
			ParcelLegacyController.AddLocalRelated("servis_customer_bulk", Me.Model)
		End Sub
		Private Sub Form_ParcelBarcodeRequest(Sender As Forms.Servis.CustomerBulkForm)
			App.Desktop.Helpers.Form.ParcelHelper.AddBarcode(Me.Model, "servis_customer_bulk", DB)
		End Sub
		Private Sub Form_ParcelRequest(Sender As Forms.Servis.CustomerBulkForm)
			ParcelCollectionFormController.ShowDialog(Me.Model)
		End Sub

	End Class

End Namespace
