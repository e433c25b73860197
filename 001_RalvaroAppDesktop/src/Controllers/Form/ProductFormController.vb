' Runs the product edit form: it builds a view model from the Product, hooks every form event to a
' handler, and keeps the Product entity and the view model in step as the user edits. Aukro offers
' appear as rows, and each row is linked to its entity through
' IntegrationAukroOfferViewModelMapper, so the row handlers can get the entity back from the row
' the user picked. The handlers reuse the ViewModel field that GetViewModel fills, so it has to
' run before any form event fires. After each offer change, the Play and Stop button flags are
' worked out again from the offer's item statuses.
Imports Ralvaro.App.Desktop.Forms.Entity.Product
Imports Ralvaro.App.Desktop.Tasks.Shop.Aukro
Imports Ralvaro.App.Desktop.ViewModels.Integration.Aukro
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro
Imports WinFormToolkit
Imports Task

Namespace Controllers.Form
    Friend Class ProductFormController
        Inherits PrimaryEntityFormController(Of Product, ViewModels.ProductViewModel)
        ''' <summary>
        ''' Stays Nothing until GetViewModel runs. After that, every handler changes this same
        ''' instance, which is the one the form is bound to.
        ''' </summary>
        Private Property ViewModel As ViewModels.ProductViewModel
        ''' <summary>
        ''' The buy and sell collection controllers are created once, with the shared Context, and
        ''' reused for every Buy or Sell request.
        ''' </summary>
        Private ReadOnly BuyCollectionFormController As Collection.Interim.Product.BuyCollectionFormController
        Private ReadOnly SellCollectionFormController As Collection.Interim.Product.SellCollectionFormController
        Private ReadOnly IntegrationAukroOfferFactory As New AukroOfferFactory
        ''' <summary>
        ''' Links each offer row to its entity. A row that was never passed to SetViewModel cannot
        ''' be resolved by GetModel, so every place that adds a row registers it first.
        ''' </summary>
        Private ReadOnly IntegrationAukroOfferViewModelMapper As New ViewModelMapper(Of IntegrationAukroOffer, OfferRowViewModel)
        ''' <summary>
        ''' Window location, size and state are read from and written to user settings. Nothing here
        ''' saves those settings.
        ''' </summary>
        Protected Overrides Property FormLocation As Point
            Get
                Return My.Settings.frmProductLocation
            End Get
            Set(ByVal Value As Point)
                My.Settings.frmProductLocation = Value
            End Set
        End Property
        Protected Overrides Property FormSize As Size
            Get
                Return My.Settings.frmProductSize
            End Get
            Set(ByVal Value As Size)
                My.Settings.frmProductSize = Value
            End Set
        End Property
        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.frmProductState
            End Get
            Set(ByVal Value As FormWindowState)
                My.Settings.frmProductState = Value
            End Set
        End Property
        ''' <summary>
        ''' Both child controllers get the same Context, so their changes are tracked together with
        ''' this product's changes.
        ''' </summary>
        Public Sub New(ByVal DB As Context)
            MyBase.New(DB)
            BuyCollectionFormController = New Collection.Interim.Product.BuyCollectionFormController(DB)
            SellCollectionFormController = New Collection.Interim.Product.SellCollectionFormController(DB)
        End Sub
        Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.ProductViewModel)
            ' A product whose Id is 0 is treated as a new entry.
            Dim Form = New Forms.ProductForm With {
                .Database = DB,
                .DataSource = Model,
                .NewEntry = (Model.Id = 0)
            }
            AddHandler Form.BuyRequest, AddressOf Form_BuyRequest
            AddHandler Form.DescriptionChanged, AddressOf Form_DescriptionChanged
            AddHandler Form.SellRequest, AddressOf Form_SellRequest
            AddHandler Form.TitleChanged, AddressOf Form_TitleChanged
            AddHandler Form.IntegrationAukroDealCollectionDisplayRequest, AddressOf Form_IntegrationAukroDealCollectionDisplayRequest
            AddHandler Form.IntegrationAukroItemCollectionDisplayRequest, AddressOf Form_IntegrationAukroItemCollectionDisplayRequest
            AddHandler Form.IntegrationAukroOfferAssignRequest, AddressOf Form_IntegrationAukroOfferAssignRequest
            AddHandler Form.IntegrationAukroOfferCreateRequest, AddressOf Form_IntegrationAukroOfferCreateRequest
            AddHandler Form.IntegrationAukroOfferDeleteRequest, AddressOf Form_IntegrationAukroOfferDeleteRequest
            AddHandler Form.IntegrationAukroOfferPlayRequest, AddressOf Form_IntegrationAukroOfferPlayRequest
            AddHandler Form.IntegrationAukroOfferModifyRequest, AddressOf Form_IntegrationAukroOfferModifyRequest
            AddHandler Form.IntegrationAukroOfferStopRequest, AddressOf Form_IntegrationAukroOfferStopRequest
            AddHandler Form.SelectedIntegrationAukroOfferChanged, AddressOf Form_SelectedIntegrationAukroOfferChanged
            Return Form
        End Function
        ''' <summary>
        ''' The title entries come from GetTitleViewModel, which reads the controller's Model
        ''' property. The description and the offer rows come from the Model parameter.
        ''' </summary>
        Protected Overrides Function GetViewModel(ByVal Model As Product) As ViewModels.ProductViewModel
            ViewModel = New ViewModels.ProductViewModel With
                       {.Title = GetTitleViewModel(),
                       .Description = Model.Description
                       }
            ' Each offer is registered with the mapper before its row is added, so later row
            ' events can find the entity again.
            For Each Offer In Model.IntegrationAukroOfferCollection
                Dim OfferViewModel = GetIntegrationAukroOfferRowViewModel(Offer)
                IntegrationAukroOfferViewModelMapper.SetViewModel(Offer, OfferViewModel)
                ViewModel.IntegrationAukroOfferCollection.Add(OfferViewModel)
            Next
            Return ViewModel
        End Function
        Private Function GetTitleViewModel() As ViewModels.LanguageViewModel
            ' Holds one entry per visible language, keyed by language Id. ToList runs the query
            ' before ToDictionary, so GetTitle is called in memory. For example, if Czech and one
            ' other language are visible, the dictionary has two entries.
            Dim TitleViewModel = New ViewModels.LanguageViewModel With {
                    .DefaultLanguage = Global.Ralvaro.Model.LanguageType.Czech,
                    .Values = DB.Language.Where(Function(x) x.Visible).ToList.ToDictionary(Function(x) x.Id, Function(x) Model.GetTitle(x.Id))
                    }
            ' Czech is the default language, so it always needs a key. If Czech is not visible, it
            ' is added with an empty title.
            If Not TitleViewModel.Values.ContainsKey(Global.Ralvaro.Model.LanguageType.Czech) Then TitleViewModel.Values.Add(Global.Ralvaro.Model.LanguageType.Czech, String.Empty)
            Return TitleViewModel
        End Function
        Private Sub Form_BuyRequest(ByVal sender As Forms.ProductForm, ByVal e As EventArgs)
            BuyCollectionFormController.ShowDialog(Model)
        End Sub
        Private Sub Form_DescriptionChanged(ByVal Sender As Forms.ProductForm, ByVal e As EventArgs, ByVal Value As String)
            Model.Description = Value
        End Sub
        Private Sub Form_SellRequest(ByVal sender As Forms.ProductForm, ByVal e As EventArgs)
            SellCollectionFormController.ShowDialog(Model)
        End Sub
        Private Sub Form_TitleChanged(ByVal Sender As Forms.ProductForm, ByVal e As EventArgs, ByVal Value As String)
            ' The new title is handed to SetTitle together with the context.
            Model.SetTitle(Value, DB)
        End Sub
        Private Sub Form_IntegrationAukroDealCollectionDisplayRequest(ByVal Sender As Forms.ProductForm)
            ShowRelatedEntities(New ShopAukroDealSpecification(DB, Model))
        End Sub
        Private Sub Form_IntegrationAukroItemCollectionDisplayRequest(ByVal Sender As Forms.ProductForm)
            ShowRelatedEntities(New ShopAukroItemSpecification(DB, Model))
        End Sub
        Private Sub Form_IntegrationAukroOfferAssignRequest(Sender As Forms.ProductForm)
            ' The select form returns Nothing when the user picks no offer, and the handler then
            ' stops.
            Dim Offer = New Forms.SelectForm("shop_aukro_offer", DB, Nothing).GetSelectedEntity(Of IntegrationAukroOffer)()
            If Offer Is Nothing Then Return
            ' The offer is reloaded from the database first, which discards any unsaved changes
            ' the context holds for it. Only then is it attached to this product.
            DB.Entry(Offer).Reload()
            ' The navigation property and the foreign key are both set. For a new product,
            ' IdProduct is 0 at this point.
            Offer.Product = Model
            Offer.IdProduct = Model.Id
            Model.IntegrationAukroOfferCollection.Add(Offer)
            Dim OfferViewModel = GetIntegrationAukroOfferRowViewModel(Offer)
            IntegrationAukroOfferViewModelMapper.SetViewModel(Offer, OfferViewModel)
            ViewModel.IntegrationAukroOfferCollection.Add(OfferViewModel)
            ' Selecting the new row does not set the button flags by itself, so they are set
            ' explicitly below.
            Sender.SelectIntegrationAukroOffer(OfferViewModel)
            ViewModel.IntegrationAukroOfferPlayEnabled = IsIntegrationAukroOfferPlayEnabled(Offer)
            ViewModel.IntegrationAukroOfferStopEnabled = IsIntegrationAukroOfferStopEnabled(Offer)
        End Sub
        Private Sub Form_IntegrationAukroOfferCreateRequest(ByVal Sender As Forms.ProductForm)
            ' vytvoření černopisu inzerátu
            Dim Offer = IntegrationAukroOfferFactory.Create(Model, DB)
            ' Product has to be set before the row is mapped, because the mapping reads
            ' Source.Product for the title and description.
            Offer.Product = Model
            Offer.IdProduct = Model.Id
            Using OfferFormController = New IntegrationAukroOfferFormController(DB)
                ' If the dialog does not return OK, the draft offer is never added to the Model or
                ' to the rows. The Using block disposes the dialog controller in both cases.
                If OfferFormController.ShowDialog(Offer) <> DialogResult.OK Then Return
                ' přidání inzerátu k modelu
                Model.IntegrationAukroOfferCollection.Add(Offer)
                ' přidání inzerátu k VM
                Dim OfferViewModel = GetIntegrationAukroOfferRowViewModel(Offer)
                IntegrationAukroOfferViewModelMapper.SetViewModel(Offer, OfferViewModel)
                ViewModel.IntegrationAukroOfferCollection.Add(OfferViewModel)
                Sender.SelectIntegrationAukroOffer(OfferViewModel)
                ' nastavení povolení tlačítek
                ViewModel.IntegrationAukroOfferPlayEnabled = IsIntegrationAukroOfferPlayEnabled(Offer)
                ViewModel.IntegrationAukroOfferStopEnabled = IsIntegrationAukroOfferStopEnabled(Offer)
            End Using
        End Sub
        Private Sub Form_IntegrationAukroOfferDeleteRequest(OfferViewModel As OfferRowViewModel, ByVal Sender As Forms.ProductForm)
            ' The row is resolved back to the offer entity that was registered when the row was
            ' created.
            Dim Offer = IntegrationAukroOfferViewModelMapper.GetModel(OfferViewModel)
            Model.IntegrationAukroOfferCollection.Remove(Offer)
            ' In Entity Framework, removing an entity from Local marks it Deleted. The delete
            ' happens at the next SaveChanges, not here.
            DB.IntegrationAukroOffer.Local.Remove(Offer)
            ViewModel.IntegrationAukroOfferCollection.Remove(OfferViewModel)
            ' Both buttons are turned off without looking at the removed offer.
            ViewModel.IntegrationAukroOfferPlayEnabled = False
            ViewModel.IntegrationAukroOfferStopEnabled = False
        End Sub
        Private Sub Form_IntegrationAukroOfferModifyRequest(OfferViewModel As OfferRowViewModel, ByVal Sender As Forms.ProductForm)
            Dim Offer = IntegrationAukroOfferViewModelMapper.GetModel(OfferViewModel)
            Using OfferFormController = New IntegrationAukroOfferFormController(DB)
                If OfferFormController.ShowDialog(Offer) <> DialogResult.OK Then Return
                ' The existing row object is updated in place, so its link in the mapper stays
                ' valid.
                MapIntegrationAukroOfferRowViewModel(Offer, OfferViewModel)
                ' nastavení povolení tlačítek
                ViewModel.IntegrationAukroOfferPlayEnabled = IsIntegrationAukroOfferPlayEnabled(Offer)
                ViewModel.IntegrationAukroOfferStopEnabled = IsIntegrationAukroOfferStopEnabled(Offer)
            End Using
        End Sub
        Private Sub Form_IntegrationAukroOfferPlayRequest(OfferViewModel As OfferRowViewModel, ByVal Sender As Forms.ProductForm)
            ' získání aukro inzerátu z vm
            Dim Offer = IntegrationAukroOfferViewModelMapper.GetModel(OfferViewModel)
            ' Returns when the row has no mapped offer.
            If Offer Is Nothing Then Return
            ' zobrazení formuláře pro nastavení vystavení inzerátu
            Dim Result = GetOfferListingFormResult()
            ' Nothing means the user closed the listing dialog without confirming.
            If Result Is Nothing Then Return
            ' vytvoření akce k vystavení inzerátu
            Dim Task = New ListingTask(Offer, DB, Result.ListingDate)
            ' spuštění akce
            WinFormToolkit.TaskRunner.Execute(Task)
            ' nastavení povolení tlačítek
            ViewModel.IntegrationAukroOfferPlayEnabled = IsIntegrationAukroOfferPlayEnabled(Offer)
            ' The flags read the offer's item statuses as they are right after Execute returns.
            ViewModel.IntegrationAukroOfferStopEnabled = IsIntegrationAukroOfferStopEnabled(Offer)
        End Sub
        Private Function GetOfferListingFormResult() As IntegrationAukroOfferListingFormControllerResult
            Using FormController = New IntegrationAukroOfferListingFormController()
                ' The result is returned from inside the Using block, so the listing controller is
                ' disposed once the dialog closes.
                Return FormController.ShowDialog(False)
            End Using
        End Function
        Private Sub Form_IntegrationAukroOfferStopRequest(OfferViewModel As OfferRowViewModel, ByVal Sender As Forms.ProductForm)
            Dim Offer = IntegrationAukroOfferViewModelMapper.GetModel(OfferViewModel)
            If Offer Is Nothing Then Return
            Using Handler = New AukroItemCancelHandler(DB)
                ' Only items that are Planned or Running are cancelled. Items in any other status
                ' are left as they are.
                Handler.Execute(New AukroItemCancelArgs With {.ItemCollection = Offer.Items.Where(Function(x) x.IdStatus = IntegrationAukroItem.StatusType.RUNNING OrElse x.IdStatus = IntegrationAukroItem.StatusType.PLANNED)})
            End Using
            ' The offer is marked None only after the cancel handler has run and been
            ' disposed.
            Offer.ListingType = IntegrationAukroOfferListingType.None
            ' SaveChanges writes every pending change in the shared context, not just the listing
            ' type. That includes product edits made earlier in this form.
            DB.SaveChanges()
            ' Once the listing type is None, Stop stays enabled. Play becomes enabled when no item
            ' is left Planned or Running.
            ViewModel.IntegrationAukroOfferPlayEnabled = IsIntegrationAukroOfferPlayEnabled(Offer)
            ViewModel.IntegrationAukroOfferStopEnabled = IsIntegrationAukroOfferStopEnabled(Offer)
        End Sub
        Private Sub Form_SelectedIntegrationAukroOfferChanged(OfferViewModel As OfferRowViewModel, ByVal Sender As Forms.ProductForm)
            ' A cleared selection leaves both flags as they were.
            If OfferViewModel Is Nothing Then Return
            Dim Offer = IntegrationAukroOfferViewModelMapper.GetModel(OfferViewModel)
            If Offer Is Nothing Then Return
            ViewModel.IntegrationAukroOfferPlayEnabled = IsIntegrationAukroOfferPlayEnabled(Offer)
            ViewModel.IntegrationAukroOfferStopEnabled = IsIntegrationAukroOfferStopEnabled(Offer)
        End Sub
        Private Sub ShowRelatedEntities(ByVal Specification As Forms.Entity.Specification)
            ' Related entities are shown in a modal form, which is disposed when it closes.
            Using Form As New Forms.EntityForm(Specification)
                Form.ShowDialog()
            End Using
        End Sub
        ''' <summary>
        ''' New rows and modified rows share the same field mapping.
        ''' </summary>
        Private Function GetIntegrationAukroOfferRowViewModel(ByVal Offer As IntegrationAukroOffer) As OfferRowViewModel
            Dim OfferViewModel As New OfferRowViewModel
            MapIntegrationAukroOfferRowViewModel(Offer, OfferViewModel)
            Return OfferViewModel
        End Function
        Private Sub MapIntegrationAukroOfferRowViewModel(Source As IntegrationAukroOffer, Destination As OfferRowViewModel)
            Destination.CategoryString = Source.CategoryString
            Destination.DeliveryAbroad = Source.DeliveryAbroad
            Destination.DeliveryWhoPaysString = Source.DeliveryWhoPaysString
            ' Title and Description come from the linked Product, not from the offer itself.
            Destination.Description = Source.Product.Description
            Destination.FormString = Source.FormString
            Destination.Id = Source.Id
            Destination.IdCategory = Source.CategoryId
            Destination.LengthString = Source.LengthString
            Destination.PaymentPre = Source.PaymentPre
            Destination.PriceBuyNowString = Source.PriceBuyNowString
            Destination.PriceStartString = Source.PriceStartString
            Destination.PriceString = Source.PriceString
            ' An unset propagation flag maps to False.
            Destination.PropagationBold = Source.PropagationBold.GetValueOrDefault
            Destination.PropagationHighlight = Source.PropagationHighlight.GetValueOrDefault
            Destination.PropagationPrior = Source.PropagationPrior.GetValueOrDefault
            Destination.QuantityString = Source.QuantityString
            Destination.ShipmentDescription = Source.ShipmentDescription
            Destination.ShipmentTemplateString = Source.ShipmentTemplateString
            Destination.StatusString = Source.StatusString
            Destination.Title = Source.Product.GetTitle
            Destination.UnitString = Source.UnitString
        End Sub
        ''' <summary>
        ''' For example, items with statuses ENDED and RUNNING give Any = True, so Play is disabled.
        ''' </summary>
        Private Function IsIntegrationAukroOfferPlayEnabled(ByVal Offer As IntegrationAukroOffer) As Boolean
            ' Play is enabled only when no item is Planned or Running, so an offer with no items
            ' can always be played.
            Return Not Offer.Items.Any(Function(x) (x.IdStatus = IntegrationAukroItem.StatusType.PLANNED Or x.IdStatus = IntegrationAukroItem.StatusType.RUNNING))
        End Function
        ''' <summary>
        ''' For example, an offer with listing type None and no items gets both Play and Stop
        ''' enabled.
        ''' </summary>
        Private Function IsIntegrationAukroOfferStopEnabled(ByVal Offer As IntegrationAukroOffer) As Boolean
            ' Stop is enabled when any item is Planned or Running, and also whenever the offer's
            ' listing type is None.
            Return (Offer.ListingType = IntegrationAukroOfferListingType.None) Or Offer.Items.Any(Function(x) (x.IdStatus = IntegrationAukroItem.StatusType.PLANNED Or x.IdStatus = IntegrationAukroItem.StatusType.RUNNING))
        End Function
    End Class
End Namespace
