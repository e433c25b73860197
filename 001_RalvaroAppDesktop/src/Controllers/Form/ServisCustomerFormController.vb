' Controls the customer service-record editing window. It builds the form around the shared
' database context and the current Model, and keeps the window's location, size and state in
' settings keys used only by this form. It also turns the form's three parcel requests into calls
' on parcel helpers. CreateForm wires each form event to a handler here. Each handler acts on
' whatever Model holds when the event fires, tagging parcels with the key "servis_customer".
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.ServisCustomer
Imports Ralvaro.App.Desktop.Forms.Servis
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Friend Class ServisCustomerFormController

        Inherits FormController(Of CustomerServis, ServisCustomerViewModel)

#Region " Vars "

        ''' <summary>
        ''' Created once in the constructor and reused for every ParcelRequest, so repeated requests
        ''' go through the same collection controller instance.
        ''' </summary>
        Private ReadOnly ParcelCollectionFormController As ParcelCollectionFormController

        ' Legacy

        Private ReadOnly ParcelLegacyController As ParcelController

#End Region

#Region " Props "

        ''' <summary>
        ''' Location, size and window state each map to their own frmServisCustomer settings entry,
        ''' so this window's geometry is kept apart from the dealer windows.
        ''' </summary>
        Protected Overrides Property FormLocation As Point
            Get
                Return My.Settings.frmServisCustomerLocation
            End Get
            Set(ByVal Value As Point)
                My.Settings.frmServisCustomerLocation = Value
            End Set
        End Property

        Protected Overrides Property FormSize As Size
            Get
                Return My.Settings.frmServisCustomerSize
            End Get
            Set(ByVal Value As Size)
                My.Settings.frmServisCustomerSize = Value
            End Set
        End Property

        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.frmServisCustomerState
            End Get
            Set(ByVal Value As FormWindowState)
                My.Settings.frmServisCustomerState = Value
            End Set
        End Property

#End Region

#Region " Constructors "

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            ' Base construction runs first, which makes DB available before the two parcel
            ' controllers below are built; both receive this same context object.
            MyBase.New(DB)

            ParcelCollectionFormController = New ParcelCollectionFormController(DB)

            ParcelLegacyController = New ParcelController(DB)
        End Sub

#End Region

#Region " Events "

        Public Event ParcelAddRequest(ByVal Sender As CustomerForm)
        Public Event ParcelBarcodeRequest(ByVal Sender As CustomerForm)
        Public Event ParcelRequest(ByVal Sender As CustomerForm)

#End Region

#Region " Functions "

        Protected Overrides Function CreateForm() As Forms.IForm(Of ServisCustomerViewModel)
            ' The form receives both the context and the current Model. The handlers below read
            ' Model again at event time and do not use the value passed here.
            Dim Form As New CustomerForm With {.Database = DB, .DataSource = Model}

            AddHandler Form.ParcelAddRequest,
                AddressOf Form_ParcelAddRequest

            AddHandler Form.ParcelBarcodeRequest,
                AddressOf Form_ParcelBarcodeRequest

            AddHandler Form.ParcelRequest,
                AddressOf Form_ParcelRequest

            Return Form
        End Function

        ''' <summary>
        ''' Returns a new ServisCustomerViewModel on every call; nothing from the passed record is
        ''' copied into it in this method.
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As CustomerServis) As ServisCustomerViewModel
            Return New ServisCustomerViewModel
        End Function

#End Region

#Region "Handles"

        Private Sub Form_ParcelAddRequest(ByVal Sender As CustomerForm)
            ' Legacy parcel path, keyed by "servis_customer". The barcode handler below passes the
            ' same literal, so a rename must change both to keep the two paths aligned.
            ParcelLegacyController.AddLocalRelated("servis_customer", Model)
        End Sub

        Private Sub Form_ParcelBarcodeRequest(ByVal Sender As CustomerForm)
            ParcelHelper.AddBarcode(Model, "servis_customer", DB)
        End Sub

        Private Sub Form_ParcelRequest(ByVal Sender As CustomerForm)
            ' Hands the current Model to the collection controller built in the constructor, which
            ' shares this controller's DB context.
            ParcelCollectionFormController.ShowDialog(Model)
        End Sub

#End Region

    End Class
End Namespace
