' Drives the parcel editing form. GetViewModel turns a Parcel entity into the form's view model,
' SaveViewModel writes the edited fields back, and handlers attached in CreateForm react to form
' events. Carrier and type combo items and unit grid rows are registered in mappers, so a selected
' item or row can be turned back into its entity. The fragile, voluminous and size options are
' kept as JSON of CzechPostParcelConfiguration in Model.Configuration, which is read again and
' rewritten on each change. Handlers that rebuild the view call SaveViewModel first, so form edits
' reach the model before GetViewModel replaces the view.
Imports Ralvaro.Model
Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Mapper
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.ViewModels.Parcel
Imports Ralvaro.Platform.Integration.CzechPost
Imports Newtonsoft.Json
Imports Ralvaro.App.Desktop.Common

Namespace Controllers.Form
    Friend Class ParcelFormController
        Inherits FormController(Of Parcel, ParcelViewModel)

        ''' <summary>
        ''' Runs the template-based print for Form_PrintRequest against the same database context.
        ''' </summary>
        Private ReadOnly PrintController As New PrintingController(DB)
        ''' <summary>
        ''' Pairs each ParcelCarrier with its combo item so the form's selected item can be mapped
        ''' back with GetModel in Form_ParcelCarrierChanged.
        ''' </summary>
        Private ReadOnly CarrierViewModelMapper As New ViewModelMapper(Of ParcelCarrier, ComboBoxItemViewModel)
        Private ReadOnly TypeViewModelMapper As New ViewModelMapper(Of ParcelType, ComboBoxItemViewModel)
        ''' <summary>
        ''' Opens the modal editor for a single unit when a unit is added or edited in compose mode.
        ''' </summary>
        Private ReadOnly UnitFormController As New ParcelUnitFormController(DB)
        Private ReadOnly UnitViewModelAdapter As New ParcelUnitViewModelAdapter
        ''' <summary>
        ''' Filled by PopulateUnits so a grid row passed by the edit or remove events can be traced
        ''' back to its ParcelUnit.
        ''' </summary>
        Private ReadOnly UnitViewModelMapper As New ViewModelMapper(Of ParcelUnit, UnitRowViewModel)

        Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides Property FormLocation() As Point
            Get
                Return My.Settings.frmPrintFormLocation
            End Get
            Set(ByVal value As Point)
                My.Settings.frmPrintFormLocation = value
            End Set
        End Property

        ''' <summary>
        ''' Creates the form and subscribes this controller to all eleven of its events. Each
        ''' handler reads and changes the controller's current Model, so the form is only useful
        ''' while a model is loaded.
        ''' </summary>
        Protected Overrides Function CreateForm() As Forms.IForm(Of ParcelViewModel)
            Dim Form = New ParcelForm With {
                .DB = DB
            }
            AddHandler Form.ParcelCarrierChanged, AddressOf Form_ParcelCarrierChanged
            AddHandler Form.ParcelTypeChanged, AddressOf Form_ParcelTypeChanged
            AddHandler Form.FragileChanged, AddressOf Form_FragileChanged
            AddHandler Form.VoluminousChanged, AddressOf Form_VoluminousChanged
            AddHandler Form.AddUnitRequest, AddressOf Form_AddUnitRequest
            AddHandler Form.EditUnitRequest, AddressOf Form_EditUnitRequest
            AddHandler Form.RemoveUnitRequest, AddressOf Form_RemoveUnitRequest
            AddHandler Form.ComposeRequest, AddressOf Form_ComposeRequest
            AddHandler Form.PrintRequest, AddressOf Form_PrintRequest
            AddHandler Form.SourceRequest, AddressOf Form_SourceRequest
            AddHandler Form.CzechPostSizeChanged, AddressOf Form_SizeChanged
            Return Form
        End Function

        ''' <summary>
        ''' Builds the whole view model from the entity. The compose flags decide whether units
        ''' appear as a grid or as a single unit editor. The carrier-dependent options (type list,
        ''' custom flags, size) are derived from the current carrier and type, so a change to those
        ''' must refresh them, as the change handlers do.
        ''' </summary>
        Protected Overrides Function GetViewModel(ByVal Model As Parcel) As ParcelViewModel
            Dim ViewModel = New ParcelViewModel With {
                .ComposeChecked = IsComposeEnabled(Model),
                .ComposeVisible = IsComposeVisible(Model),
                .ControlsEnabled = (Model.IntegrationCzechPostParcel Is Nothing),
                .SourceEnabled = IsSourceEnabled(Model),
                .Email = Model.Email,
                .Phone = Model.Phone,
                .Cash = Model.Cash,
                .Price = Model.Price,
                .Postage = Model.Postage,
                .Account = Model.Account,
                .Bank = Model.Bank,
                .Variab = Model.Variab,
                .Status = Model.IdStatus
            }
            With ViewModel
                .Address = New AddressViewModel With {
                    .Company = Model.Company,
                    .Name = Model.Name,
                    .Surname = Model.Surname,
                    .Street = Model.Street,
                    .Zip = Model.Zip,
                    .City = Model.City,
                    .Country = Model.Country,
                    .Countries = DB.Country.ToList
                }
                ' The item list is built before SelectedItem is looked up, so the mapper already
                ' holds an entry for the model's carrier.
                .Carrier = New ComboBoxViewModel With {
                    .ItemCollection = GetParcelCarrierViewModelCollection(),
                    .SelectedItem = If(Model.ParcelCarrier IsNot Nothing, CarrierViewModelMapper.GetViewModel(Model.ParcelCarrier), Nothing)
                }
                ' Without a carrier the Type combo is left unset; the type list holds every
                ' ParcelType and is not filtered by carrier.
                If Model.ParcelCarrier IsNot Nothing Then
                    .Type = New ComboBoxViewModel With {
                        .ItemCollection = GetParcelTypeViewModelCollection(),
                        .SelectedItem = If(Model.ParcelType IsNot Nothing, TypeViewModelMapper.GetViewModel(Model.ParcelType), Nothing)
                    }
                End If
                If IsComposeEnabled(Model) Then
                    PopulateUnits(Model.Units, .Units)
                Else
                    If Model.Units.Any Then
                        .Unit = UnitViewModelAdapter.GetViewModel(Model.Units.First, DB)
                    Else
                        Dim Unit = New ParcelUnit With {.Parcel = Model}
                        InitializeParcelUnit(Unit)
                        .Unit = UnitViewModelAdapter.GetViewModel(Unit, DB)
                    End If
                End If
                .Custom = GetCustomViewModel()
                ' An empty or null Configuration yields a default configuration, so a parcel that
                ' has never had options set still gets a size value.
                Dim CzechPostParcelConfiguration = If(
                    Not String.IsNullOrEmpty(Model.Configuration),
                    JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                    New CzechPostParcelConfiguration
                )
                DirectCast(Form, IParcelForm).CzechPostSize = CzechPostParcelConfiguration.Size
                ' Size entry is enabled only for carrier Id 1 with type Id 3, 4, 5 or 6; the same
                ' test gates the fragile and voluminous options in GetCustomViewModel and the
                ' change handlers.
                DirectCast(Form, IParcelForm).CzechPostSizeEnabled = Model.ParcelCarrier IsNot Nothing _
                    AndAlso Model.ParcelCarrier.Id = 1 _
                    AndAlso Model.ParcelType IsNot Nothing _
                    AndAlso (New Integer() {3, 4, 5, 6}).Contains(Model.ParcelType.Id)
            End With
            Return ViewModel
        End Function

        ''' <summary>
        ''' Copies form values onto the entity. Units are touched only through the single-unit
        ''' editor: the grid in compose mode leaves .Unit Nothing, so the whole block below is
        ''' skipped there.
        ''' </summary>
        Protected Overrides Sub SaveViewModel(ByVal ViewModel As ParcelViewModel, ByVal Model As Parcel)
            With ViewModel
                Model.Company = .Address.Company
                Model.Name = .Address.Name
                Model.Surname = .Address.Surname
                Model.Street = .Address.Street
                Model.Zip = .Address.Zip
                Model.City = .Address.City
                Model.Email = .Email
                Model.Phone = .Phone
                Model.Cash = .Cash
                Model.Price = .Price
                Model.Postage = .Postage
                Model.Account = .Account
                Model.Bank = .Bank
                Model.Variab = .Variab
                Model.Country = .Address.Country
                Model.IdStatus = .Status
                If .Unit IsNot Nothing Then
                    ' When no unit exists yet, one is created with the weight unit from the first
                    ' Setting row, then filled from the editor below.
                    If Not Model.Units.Any Then
                        Dim NewParcelUnit = DB.ParcelUnit.Create
                        NewParcelUnit.Parcel = Model
                        NewParcelUnit.WeightUnit = DB.Setting.First.ParcelDefaultWeightUnit
                        Model.Units.Add(NewParcelUnit)
                    End If
                    ' Only the code is protected once the integration record exists; sizes and
                    ' weight are still written.
                    If Model.IntegrationCzechPostParcel Is Nothing Then Model.Units.First.Code = .Unit.Code
                    Model.Units.First.SizeDepth = .Unit.Size.Depth
                    Model.Units.First.SizeHeight = .Unit.Size.Height
                    Model.Units.First.SizeWidth = .Unit.Size.Width
                    Model.Units.First.SizeUnit = .Unit.Size.Unit
                    Model.Units.First.Weight = .Unit.Weight.Value
                    Model.Units.First.WeightUnit = .Unit.Weight.Unit
                End If
                Model.AllowCompose = .ComposeChecked
            End With
        End Sub

        Private Function CreateParcelUnit() As ParcelUnit
            Dim Model = DB.ParcelUnit.Create
            InitializeParcelUnit(Model)
            Return Model
        End Function

        Private Function GetProductParcelTitle(ByVal Unit As ParcelUnit) As String
            Return If(
                Unit.ProductParcel IsNot Nothing,
                String.Format("{0}: {1}", DirectCast(Unit.ProductParcel.Product, Product).GetTitle, Unit.ProductParcel.Title),
                String.Empty
            )
        End Function

        ''' <summary>
        ''' For example, with the compose setting off, AllowCompose True and one unit, the result is
        ''' False; with two or more units it is True whatever the setting, so a multi-unit parcel is
        ''' always shown as a grid.
        ''' </summary>
        Private Function IsComposeEnabled(ByVal Model As Parcel) As Boolean
            Return (My.Application.DefinitionRepository.Setting.ParcelComposeEnabled AndAlso Model.AllowCompose) OrElse Model.Units.Count > 1
        End Function

        ''' <summary>
        ''' The compose option stays visible for multi-unit parcels even when the global setting is
        ''' off, so the user can see why it cannot be turned off.
        ''' </summary>
        Private Function IsComposeVisible(ByVal Model As Parcel) As Boolean
            Return My.Application.DefinitionRepository.Setting.ParcelComposeEnabled OrElse Model.Units.Count > 1
        End Function

        ''' <summary>
        ''' Mirrors the order checked in Form_SourceRequest: sale first, then the customer and
        ''' dealer service records.
        ''' </summary>
        Private Function IsSourceEnabled(ByVal Model As Parcel) As Boolean
            Return Model.Sell IsNot Nothing _
                OrElse Model.ServisCustomer IsNot Nothing _
                OrElse Model.ServisDealer IsNot Nothing
        End Function

        Private Sub InitializeParcelUnit(ByVal Model As ParcelUnit)
            Model.WeightUnit = My.Application.DefinitionRepository.Setting.ParcelDefaultWeightUnit
        End Sub

        ''' <summary>
        ''' Loads every carrier each call; a mapper entry is created only the first time a carrier
        ''' is seen, so later calls reuse the stored item.
        ''' </summary>
        Private Function GetParcelCarrierViewModelCollection() As IEnumerable(Of ComboBoxItemViewModel)
            Dim Result = New List(Of ComboBoxItemViewModel)
            For Each Model As ParcelCarrier In DB.ParcelCarrier.ToList
                If Not CarrierViewModelMapper.HasViewModel(Model) Then
                    CarrierViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {
                        .Value = Model.Title
                    })
                End If
                Result.Add(CarrierViewModelMapper.GetViewModel(Model))
            Next
            Return Result
        End Function

        Private Function GetParcelTypeViewModelCollection() As IEnumerable(Of ComboBoxItemViewModel)
            Dim Result = New List(Of ComboBoxItemViewModel)
            For Each Model As ParcelType In DB.ParcelType.ToList
                If Not TypeViewModelMapper.HasViewModel(Model) Then
                    TypeViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {
                        .Value = Model.Title
                    })
                End If
                Result.Add(TypeViewModelMapper.GetViewModel(Model))
            Next
            Return Result
        End Function

        ''' <summary>
        ''' Reads the options from the current Model, not from a parameter, so it reflects carrier
        ''' or type changes made just before it is called.
        ''' </summary>
        Private Function GetCustomViewModel() As CustomViewModel
            Dim CzechPostParcelConfiguration = If(
                Not String.IsNullOrEmpty(Model.Configuration),
                JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                New CzechPostParcelConfiguration
            )
            Dim Custom = New CustomViewModel
            Custom.Fragile = CzechPostParcelConfiguration.Fragile
            Custom.FragileEnabled = Model.ParcelCarrier IsNot Nothing _
                AndAlso Model.ParcelCarrier.Id = 1 _
                AndAlso Model.ParcelType IsNot Nothing _
                AndAlso (New Integer() {3, 4, 5, 6}).Contains(Model.ParcelType.Id)
            Custom.Voluminous = CzechPostParcelConfiguration.Voluminous
            Custom.VoluminousEnabled = Model.ParcelCarrier IsNot Nothing _
                AndAlso Model.ParcelCarrier.Id = 1 _
                AndAlso Model.ParcelType IsNot Nothing _
                AndAlso (New Integer() {3, 4, 5, 6}).Contains(Model.ParcelType.Id)
            Return Custom
        End Function

        ''' <summary>
        ''' Appends one grid row per unit and registers it in UnitViewModelMapper. Sizes use the
        ''' "0.##" format, so 12.5 shows as "12.5", 10 as "10" and 1.234 as "1.23"; a size unit
        ''' other than Centimeter is shown as "m", and a weight unit other than Gram as "kg".
        ''' </summary>
        Private Sub PopulateUnits(ByVal Model As ICollection(Of ParcelUnit), _
                                  ByVal ViewModel As IList(Of UnitRowViewModel))
            For Each Unit In Model
                Dim Mapping = New UnitRowViewModel With {
                    .Code = Unit.Code,
                    .ProductParcelTitle = GetProductParcelTitle(Unit),
                    .Size = String.Format("{0}×{1}×{2} {3}",
                                          Unit.SizeWidth.ToString("0.##"),
                                          Unit.SizeHeight.ToString("0.##"),
                                          Unit.SizeDepth.ToString("0.##"),
                                          If(Unit.SizeUnit = SizeUnitType.Centimeter, "cm", "m")
                    ),
                    .Weight = String.Format("{0} {1}",
                                            Unit.Weight,
                                            If(Unit.WeightUnit = WeightUnitType.Gram, "g", "kg")
                    )
                }
                UnitViewModelMapper.SetViewModel(Unit, Mapping)
                ViewModel.Add(Mapping)
            Next
        End Sub

        ''' <summary>
        ''' The type combo is reloaded (or cleared when the carrier is removed), then the custom
        ''' options and size are recomputed, because all of them depend on the carrier Id.
        ''' </summary>
        Private Sub Form_ParcelCarrierChanged(ByVal Sender As ParcelForm, _
                                              ByVal ViewModel As ComboBoxItemViewModel)
            Model.ParcelCarrier = CarrierViewModelMapper.GetModel(ViewModel)
            Sender.LoadTypeViewModel(If(Model.ParcelCarrier Is Nothing, Nothing, New ComboBoxViewModel With {
                .ItemCollection = GetParcelTypeViewModelCollection(),
                .SelectedItem = If(Model.ParcelType IsNot Nothing, TypeViewModelMapper.GetViewModel(Model.ParcelType), Nothing)
            }))
            Sender.LoadCustomViewModel(GetCustomViewModel())
            Dim CzechPostParcelConfiguration = If(
                Not String.IsNullOrEmpty(Model.Configuration),
                JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                New CzechPostParcelConfiguration
            )
            DirectCast(Form, IParcelForm).CzechPostSize = CzechPostParcelConfiguration.Size
            DirectCast(Form, IParcelForm).CzechPostSizeEnabled = Model.ParcelCarrier IsNot Nothing _
                AndAlso Model.ParcelCarrier.Id = 1 _
                AndAlso Model.ParcelType IsNot Nothing _
                AndAlso (New Integer() {3, 4, 5, 6}).Contains(Model.ParcelType.Id)
        End Sub

        Private Sub Form_ParcelTypeChanged(ByVal Sender As ParcelForm, _
                                           ByVal ViewModel As ComboBoxItemViewModel)
            ' The type combo is not rebuilt here; only the options that depend on the type Id are
            ' refreshed.
            Model.ParcelType = TypeViewModelMapper.GetModel(ViewModel)
            Sender.LoadCustomViewModel(GetCustomViewModel())
            Dim CzechPostParcelConfiguration = If(
                Not String.IsNullOrEmpty(Model.Configuration),
                JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                New CzechPostParcelConfiguration
            )
            DirectCast(Form, IParcelForm).CzechPostSize = CzechPostParcelConfiguration.Size
            DirectCast(Form, IParcelForm).CzechPostSizeEnabled = Model.ParcelCarrier IsNot Nothing _
                AndAlso Model.ParcelCarrier.Id = 1 _
                AndAlso Model.ParcelType IsNot Nothing _
                AndAlso (New Integer() {3, 4, 5, 6}).Contains(Model.ParcelType.Id)
        End Sub

        ''' <summary>
        ''' Performs a read-modify-write of the JSON configuration, so the voluminous and size
        ''' values already stored are kept and only Fragile changes.
        ''' </summary>
        Private Sub Form_FragileChanged(ByVal Sender As ParcelForm, _
                                        ByVal Value As Boolean)
            Dim CzechPostParcelConfiguration = If(
                Not String.IsNullOrEmpty(Model.Configuration),
                JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                New CzechPostParcelConfiguration
            )
            CzechPostParcelConfiguration.Fragile = Value
            Model.Configuration = JsonConvert.SerializeObject(CzechPostParcelConfiguration)
        End Sub

        ''' <summary>
        ''' Uses the same read-modify-write as Form_FragileChanged, changing only Voluminous.
        ''' </summary>
        Private Sub Form_VoluminousChanged(ByVal Sender As ParcelForm, _
                                           ByVal Value As Boolean)
            Dim CzechPostParcelConfiguration = If(
                Not String.IsNullOrEmpty(Model.Configuration),
                JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                New CzechPostParcelConfiguration
            )
            CzechPostParcelConfiguration.Voluminous = Value
            Model.Configuration = JsonConvert.SerializeObject(CzechPostParcelConfiguration)
        End Sub

        ''' <summary>
        ''' The new unit is added to the parcel only when the dialog returns OK; the view is then
        ''' rebuilt and the new row is selected through the mapping that PopulateUnits just
        ''' registered.
        ''' </summary>
        Private Sub Form_AddUnitRequest(ByVal Sender As ParcelForm)
            SaveViewModel(Sender.ViewModel, Model)
            Dim Unit = CreateParcelUnit()
            If UnitFormController.ShowDialog(Unit) = DialogResult.OK Then
                Model.Units.Add(Unit)
                Sender.ViewModel = GetViewModel(Model)
                Sender.ViewModel.SelectedUnit = UnitViewModelMapper.GetViewModel(Unit)
            End If
        End Sub

        ''' <summary>
        ''' Saving first applies the toggled ComposeChecked to AllowCompose. With more than one unit
        ''' an error message is shown and the view is not rebuilt, because IsComposeEnabled stays
        ''' True for such a parcel anyway.
        ''' </summary>
        Private Sub Form_ComposeRequest(ByVal Sender As ParcelForm)
            SaveViewModel(Sender.ViewModel, Model)
            If Model.Units.Count > 1 Then
                MessageBox.Show("Sestava obsahuje více než jednu zásilku a není ji tak možné zrušit.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Sender.ViewModel = GetViewModel(Model)
            End If
        End Sub

        ''' <summary>
        ''' The row is mapped back to its entity, which the dialog edits in place; the view is
        ''' rebuilt only on OK.
        ''' </summary>
        Private Sub Form_EditUnitRequest(ByVal Sender As ParcelForm, _
                                         ByVal UnitViewModel As UnitRowViewModel)
            SaveViewModel(Sender.ViewModel, Model)
            Dim Unit = UnitViewModelMapper.GetModel(UnitViewModel)
            If UnitFormController.ShowDialog(Unit) = DialogResult.OK Then
                Sender.ViewModel = GetViewModel(Model)
                Sender.ViewModel.SelectedUnit = UnitViewModelMapper.GetViewModel(Unit)
            End If
        End Sub

        Private Sub Form_RemoveUnitRequest(ByVal Sender As ParcelForm, _
                                           ByVal UnitViewModel As UnitRowViewModel)
            SaveViewModel(Sender.ViewModel, Model)
            Dim Unit = UnitViewModelMapper.GetModel(UnitViewModel)
            ' Removes the unit from the parcel by way of the named "parcel" and "parcel_unit"
            ' relation, then rebuilds the view so the grid and the compose flags reflect the new
            ' unit count.
            RemoveRelatedEntity("parcel", "parcel_unit", Model, Unit, DB)
            Sender.ViewModel = GetViewModel(Model)
        End Sub

        Private Sub Form_PrintRequest(ByVal Sender As ParcelForm, ByVal IdTemplate As Integer)
            ' Single throws when no template, or more than one, has this Id, and this happens
            ' before anything is stored or printed.
            Dim Template = DB.DocumentTemplate.Single(Function(x) x.Id = IdTemplate)
            DB.StoreChanges()
            SaveViewModel(Sender.ViewModel, Model)
            PrintController.Execute(Model, Template)
        End Sub

        ''' <summary>
        ''' Opens only the first linked source found: a sale takes precedence over a customer
        ''' service record, which takes precedence over a dealer one.
        ''' </summary>
        Private Sub Form_SourceRequest(ByVal Sender As ParcelForm)
            If Model.Sell IsNot Nothing Then
                Using Controller = New SellFormController(DB)
                    Controller.ShowDialog(Model.Sell)
                End Using
            ElseIf Model.ServisCustomer IsNot Nothing Then
                EditRelatedForm("servis_customer", Model.ServisCustomer, DB)
            ElseIf Model.ServisDealer IsNot Nothing Then
                EditRelatedForm("servis_dealer", Model.ServisDealer, DB)
            End If
        End Sub

        ''' <summary>
        ''' Applies the same read-modify-write to the configuration JSON, changing only Size.
        ''' </summary>
        Private Sub Form_SizeChanged(ByVal Value As String)
            Dim CzechPostParcelConfiguration = If(
                Not String.IsNullOrEmpty(Model.Configuration),
                JsonConvert.DeserializeObject(Of CzechPostParcelConfiguration)(Model.Configuration),
                New CzechPostParcelConfiguration
            )
            CzechPostParcelConfiguration.Size = Value
            Model.Configuration = JsonConvert.SerializeObject(CzechPostParcelConfiguration)
        End Sub

    End Class
End Namespace
