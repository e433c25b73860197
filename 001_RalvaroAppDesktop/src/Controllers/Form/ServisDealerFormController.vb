' Controls the single dealer service-record window. The window is built around the shared database
' context and the current Model, and its location, size and state are kept in frmServisDealer
' settings entries. The form's add, barcode and list parcel requests are routed to the legacy
' parcel controller, the barcode helper and the parcel collection controller. Every handler uses
' the Model current at event time and the relation key "servis_dealer".
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Interim.ServisDealer
Imports Ralvaro.App.Desktop.Forms.Servis
Imports Ralvaro.App.Desktop.Helpers.Form
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Friend Class ServisDealerFormController

        Inherits FormController(Of DealerServis, ServisDealerViewModel)

#Region " Vars "

        ''' <summary>
        ''' Single instance per controller, created in the constructor and used for every parcel
        ''' list request from this form.
        ''' </summary>
        Private ReadOnly ParcelCollectionFormController As ParcelCollectionFormController

        ' Legacy

        Private ReadOnly ParcelLegacyController As ParcelController

#End Region

#Region " Props "

        ''' <summary>
        ''' Geometry for this window lives in frmServisDealer settings entries, distinct from the
        ''' bulk and customer windows.
        ''' </summary>
        Protected Overrides Property FormLocation As Point
            Get
                Return My.Settings.frmServisDealerLocation
            End Get
            Set(ByVal Value As Point)
                My.Settings.frmServisDealerLocation = Value
            End Set
        End Property

        Protected Overrides Property FormSize As Size
            Get
                Return My.Settings.frmServisDealerSize
            End Get
            Set(ByVal Value As Size)
                My.Settings.frmServisDealerSize = Value
            End Set
        End Property

        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.frmServisDealerState
            End Get
            Set(ByVal Value As FormWindowState)
                My.Settings.frmServisDealerState = Value
            End Set
        End Property

#End Region

#Region " Constructors "

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            ' MyBase.New(DB) must complete first, since the two parcel controllers below are
            ' handed the same DB context.
            MyBase.New(DB)

            ParcelCollectionFormController = New ParcelCollectionFormController(DB)

            ParcelLegacyController = New ParcelController(DB)
        End Sub

#End Region

#Region " Events "

        Public Event ParcelAddRequest(ByVal Sender As DealerForm)
        Public Event ParcelBarcodeRequest(ByVal Sender As DealerForm)
        Public Event ParcelRequest(ByVal Sender As DealerForm)

#End Region

#Region " Functions "

        Protected Overrides Function CreateForm() As Forms.IForm(Of ServisDealerViewModel)
            ' The dealer form receives the context and the current Model; each parcel event is
            ' then bound to a handler in this controller.
            Dim Form As New DealerForm With {.Database = DB, .DataSource = Model}

            AddHandler Form.ParcelAddRequest,
                AddressOf Form_ParcelAddRequest

            AddHandler Form.ParcelBarcodeRequest,
                AddressOf Form_ParcelBarcodeRequest

            AddHandler Form.ParcelRequest,
                AddressOf Form_ParcelRequest

            Return Form
        End Function

        ''' <summary>
        ''' Creates a fresh ServisDealerViewModel per call without reading the passed DealerServis.
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As DealerServis) As ServisDealerViewModel
            Return New ServisDealerViewModel
        End Function

#End Region

#Region "Handles"

        Private Sub Form_ParcelAddRequest(ByVal Sender As DealerForm)
            ' Legacy add path keyed by "servis_dealer", matching the literal in the barcode
            ' handler; keep the two in step.
            ParcelLegacyController.AddLocalRelated("servis_dealer", Model)
        End Sub

        Private Sub Form_ParcelBarcodeRequest(ByVal Sender As DealerForm)
            ParcelHelper.AddBarcode(Model, "servis_dealer", DB)
        End Sub

        Private Sub Form_ParcelRequest(ByVal Sender As DealerForm)
            ' Gives the current dealer record to the collection controller built in the
            ' constructor.
            ParcelCollectionFormController.ShowDialog(Model)
        End Sub

#End Region

    End Class
End Namespace
