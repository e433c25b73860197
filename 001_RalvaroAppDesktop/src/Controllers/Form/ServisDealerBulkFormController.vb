' Controls the bulk dealer service-record window, following the same pattern as the single dealer
' and customer controllers. It builds the form around the shared database context and the current
' Model, and stores its geometry in frmServisDealerBulk settings entries. It routes the form's
' three parcel requests to the legacy parcel controller, the barcode helper or the parcel
' collection dialog. Each handler reads Model only when its form event fires and tags parcels with
' "servis_dealer_bulk".
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.ServisDealerBulk
Imports Ralvaro.App.Desktop.Forms.Servis
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Friend Class ServisDealerBulkFormController

        Inherits FormController(Of DealerServisBulk, ServisDealerBulkViewModel)

#Region " Vars "

        ''' <summary>
        ''' Built once per controller and reused for every parcel list request raised by the bulk
        ''' form.
        ''' </summary>
        Private ReadOnly ParcelCollectionFormController As ParcelCollectionFormController

        ' Legacy

        Private ReadOnly ParcelLegacyController As ParcelController

#End Region

#Region " Props "

        ''' <summary>
        ''' Reads and writes the frmServisDealerBulkLocation setting, kept separate from the
        ''' single-dealer window's location; size and state below follow the same scheme.
        ''' </summary>
        Protected Overrides Property FormLocation As Point
            Get
                Return My.Settings.frmServisDealerBulkLocation
            End Get
            Set(ByVal Value As Point)
                My.Settings.frmServisDealerBulkLocation = Value
            End Set
        End Property

        Protected Overrides Property FormSize As Size
            Get
                Return My.Settings.frmServisDealerBulkSize
            End Get
            Set(ByVal Value As Size)
                My.Settings.frmServisDealerBulkSize = Value
            End Set
        End Property

        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.frmServisDealerBulkState
            End Get
            Set(ByVal Value As FormWindowState)
                My.Settings.frmServisDealerBulkState = Value
            End Set
        End Property

#End Region

#Region " Constructors "

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            ' The base constructor runs before the child controllers are created, so both share
            ' the exact DB context passed in here.
            MyBase.New(DB)

            ParcelCollectionFormController = New ParcelCollectionFormController(DB)

            ParcelLegacyController = New ParcelController(DB)
        End Sub

#End Region

#Region " Events "

        Public Event ParcelAddRequest(ByVal Sender As Forms.Servis.DealerForm)
        Public Event ParcelBarcodeRequest(ByVal Sender As Forms.Servis.DealerForm)
        Public Event ParcelRequest(ByVal Sender As Forms.Servis.DealerForm)

#End Region

#Region " Functions "

        Protected Overrides Function CreateForm() As Forms.IForm(Of ServisDealerBulkViewModel)
            ' The bulk form is given the context and the current Model. The three AddHandler calls
            ' bind its events to this controller instance, so the handlers act on this
            ' controller's Model.
            Dim Form As New DealerBulkForm With {.Database = DB, .DataSource = Model}

            AddHandler Form.ParcelAddRequest,
                AddressOf Form_ParcelAddRequest

            AddHandler Form.ParcelBarcodeRequest,
                AddressOf Form_ParcelBarcodeRequest

            AddHandler Form.ParcelRequest,
                AddressOf Form_ParcelRequest

            Return Form
        End Function

        ''' <summary>
        ''' Gives a new, empty ServisDealerBulkViewModel each time; the record argument is not read
        ''' here.
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As DealerServisBulk) As ServisDealerBulkViewModel
            Return New ServisDealerBulkViewModel
        End Function

#End Region

#Region "Handles"

        Private Sub Form_ParcelAddRequest(ByVal Sender As DealerBulkForm)
            ' Adds a parcel through the legacy controller under "servis_dealer_bulk". The barcode
            ' handler uses the same literal, so both must change together.
            ParcelLegacyController.AddLocalRelated("servis_dealer_bulk", Model)
        End Sub

        Private Sub Form_ParcelBarcodeRequest(ByVal Sender As DealerBulkForm)
            ParcelHelper.AddBarcode(Model, "servis_dealer_bulk", DB)
        End Sub

        Private Sub Form_ParcelRequest(ByVal Sender As DealerBulkForm)
            ' Passes the current bulk record to the parcel collection controller made in the
            ' constructor.
            ParcelCollectionFormController.ShowDialog(Model)
        End Sub

#End Region

    End Class
End Namespace
