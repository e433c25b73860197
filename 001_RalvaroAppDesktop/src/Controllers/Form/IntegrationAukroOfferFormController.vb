' Drives the offer editing form: it builds an OfferViewModel from an IntegrationAukroOffer entity,
' wires the form's and property panel's events, and writes each edit straight back to the entity
' or to the DB context. Price, quantity and the three propagation flags use Nothing on the offer
' to mean "inherit from the linked product", with 0 or False when there is no product. Category
' parameters become typed view models through ParameterViewModelGetterMapping and are saved
' through ParameterViewModelSetterMapping, while ParameterViewModelMapper links each view model
' back to its category parameter for the change events. CreateForm must run before GetViewModel,
' because only CreateForm assigns PropertyComponent.
Imports System.Globalization
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Integration.Aukro
Imports Ralvaro.App.Desktop.Forms.Shop.Aukro.Offer
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Shop.Aukro
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro
Imports Newtonsoft.Json
Imports WinFormToolkit

Namespace Controllers.Form
    Partial Friend Class IntegrationAukroOfferFormController
        Inherits FormController(Of IntegrationAukroOffer, OfferViewModel)

        ''' <summary>
        ''' Picks the view-model builder for a parameter by its type. Looking up a type that is not
        ''' one of these four keys throws KeyNotFoundException when view models are built or values
        ''' change.
        ''' </summary>
        Private ReadOnly ParameterViewModelGetterMapping As Dictionary(Of IntegrationAukroParameterType, Func(Of IntegrationAukroCategoryParameter, IParameterViewModel)) = New Dictionary(Of IntegrationAukroParameterType, Func(Of IntegrationAukroCategoryParameter, IParameterViewModel)) From {
            {IntegrationAukroParameterType.FLOAT_TYPE, AddressOf GetDecimalParameterViewModel},
            {IntegrationAukroParameterType.STRING_TYPE, AddressOf GetStringParameterViewModel},
            {IntegrationAukroParameterType.SELECT_ONE, AddressOf GetSingleSelectionParameterViewModel},
            {IntegrationAukroParameterType.SELECT_MANY, AddressOf GetMultiSelectionParameterViewModel}
        }

        ''' <summary>
        ''' Mirrors the getter table. Each setter DirectCasts to the concrete view model its
        ''' matching getter creates, so the two entries for a type must stay paired or the cast
        ''' throws InvalidCastException.
        ''' </summary>
        Private ReadOnly ParameterViewModelSetterMapping As Dictionary(Of IntegrationAukroParameterType, Action(Of IParameterViewModel, IntegrationAukroCategoryParameter)) = New Dictionary(Of IntegrationAukroParameterType, Action(Of IParameterViewModel, IntegrationAukroCategoryParameter)) From {
            {IntegrationAukroParameterType.FLOAT_TYPE, AddressOf SetDecimalParameterViewModel},
            {IntegrationAukroParameterType.STRING_TYPE, AddressOf SetStringParameterViewModel},
            {IntegrationAukroParameterType.SELECT_ONE, AddressOf SetSingleSelectionParameterViewModel},
            {IntegrationAukroParameterType.SELECT_MANY, AddressOf SetMultiSelectionParameterViewModel}
        }

        ''' <summary>
        ''' Holds one view model per account, so the combo's selected item is the same instance as
        ''' the matching entry in the account list.
        ''' </summary>
        Private ReadOnly AccountViewModelMapper As New ViewModelMapper(Of IntegrationAukroAccount, ComboBoxItemViewModel)()
        ''' <summary>
        ''' Filled when a category's parameters are built. The change and override handlers use it
        ''' to find the category parameter behind a view model.
        ''' </summary>
        Private ReadOnly ParameterViewModelMapper As New ViewModelMapper(Of IntegrationAukroCategoryParameter, IParameterViewModel)()
        ''' <summary>
        ''' Options are registered again each time a selection parameter is built. Selected items
        ''' are resolved through this same mapper, so they are instances taken from the list shown.
        ''' </summary>
        Private ReadOnly ParameterOptionViewModelMapper As New ViewModelMapper(Of IntegrationAukroParameterOption, ComboBoxItemViewModel)()

        ''' <summary>
        ''' The first row of the Setting table, read once in the constructor and passed to the title
        ''' and description helpers.
        ''' </summary>
        Private ReadOnly Setting As Setting
        ''' <summary>
        ''' Deserialized from the JSON text in Setting.IntegrationAukroConfiguration. It feeds the
        ''' title helper and the option-selection helper.
        ''' </summary>
        Private ReadOnly Configuration As AukroConfiguration

        ''' <summary>
        ''' Assigned only in CreateForm. It is the property panel that GetViewModel and
        ''' SetQuantityView write to.
        ''' </summary>
        Private PropertyComponent As IIntegrationAukroOfferPropertyComponent
        ''' <summary>
        ''' Location, size and window state are kept in user settings under the frmShopAukroProduct
        ''' keys, so the form reopens where it was left.
        ''' </summary>
        Protected Overrides Property FormLocation As Point
            Get
                Return My.Settings.frmShopAukroProductLocation
            End Get
            Set
                My.Settings.frmShopAukroProductLocation = Value
            End Set
        End Property
        Protected Overrides Property FormSize As Size
            Get
                Return My.Settings.frmShopAukroProductSize
            End Get
            Set
                My.Settings.frmShopAukroProductSize = Value
            End Set
        End Property
        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.frmShopAukroProductState
            End Get
            Set
                My.Settings.frmShopAukroProductState = Value
            End Set
        End Property

        Public Sub New(DB As Context)
            MyBase.New(DB)
            ' LINQ First throws InvalidOperationException if the Setting table has no rows, so at
            ' least one row must exist before this controller is created.
            Setting = DB.Setting.First
            Configuration = JsonConvert.DeserializeObject(Of AukroConfiguration)(Setting.IntegrationAukroConfiguration)
        End Sub
        Protected Overrides Function CreateForm() As Forms.IForm(Of OfferViewModel)
            ' NewEntry is True when the entity's Id is 0, i.e. it has not been saved yet.
            Dim OfferForm As New IntegrationAukroOfferForm() With {
                .Database = DB,
                .DataSource = Model,
                .NewEntry = Model.Id = 0
            }
            With OfferForm
                ' Captured here so later code can reach the panel without casting Form each time.
                PropertyComponent = .PropertyPanel
                AddHandler .AccountChanged, AddressOf Form_AccountChanged
                AddHandler .CategoryClicked, AddressOf Form_CategoryClicked
                AddHandler .CategoryOverrideClicked, AddressOf Form_CategoryOverrideClicked
                AddHandler .ParameterOverrideClicked, AddressOf Form_ParameterOverrideClicked
                AddHandler .ParameterValueChanged, AddressOf Form_ParameterValueChanged
                AddHandler .PropagationBoldChanged, AddressOf Form_PropagationBoldChanged
                AddHandler .PropagationHighlightChanged, AddressOf Form_PropagationHighlightChanged
                AddHandler .PropagationPriorChanged, AddressOf Form_PropagationPriorChanged
                AddHandler .ShowProductRequest, AddressOf Form_ShowProductRequest

                ' The panel raises its own events separately from the form, so its handlers are
                ' attached one by one.
                AddHandler .PropertyPanel.AutomaticListingChanged, AddressOf Form_PropertyPanel_AutomaticListingChanged
                AddHandler .PropertyPanel.IterativeListingChanged, AddressOf Form_PropertyPanel_IterativeListingChanged
                AddHandler .PropertyPanel.IterationTypeChanged, AddressOf Form_PropertyPanel_IterationTypeChanged
                AddHandler .PropertyPanel.QuantityChanged, AddressOf Form_PropertyPanel_QuantityChanged
                AddHandler .PropertyPanel.StockQuantityChanged, AddressOf Form_PropertyPanel_StockQuantityChanged
                AddHandler .PropertyPanel.PriceChanged, AddressOf Form_PropertyPanel_PriceChanged
                AddHandler .PropertyPanel.BuyNowPriceChanged, AddressOf Form_PropertyPanel_BuyNowPriceChanged
                AddHandler .PropertyPanel.PriceOverrideChanged, AddressOf Form_PropertyPanel_PriceOverrideChanged
                AddHandler .PropertyPanel.BuyNowPriceOverrideChanged, AddressOf Form_PropertyPanel_BuyNowPriceOverrideChanged
            End With
            Return OfferForm
        End Function

        Private Sub Form_PropertyPanel_BuyNowPriceOverrideChanged(Checked As Boolean)
            ' Unchecking the override clears the offer's own buy-now price so it inherits again.
            ' The panel then shows the product price, or 0 without a product.
            If Not Checked Then
                Model.PriceBuyNow = Nothing
                DirectCast(Form, IntegrationAukroOfferForm).PropertyPanel.BuyNowPrice = If(Model.Product Is Nothing, 0D, Model.Product.GetPrice)
            End If
        End Sub

        Private Sub Form_PropertyPanel_PriceOverrideChanged(Checked As Boolean)
            ' Same rule as the buy-now override: clearing PriceStart makes the offer follow the
            ' product price shown on the panel.
            If Not Checked Then
                Model.PriceStart = Nothing
                DirectCast(Form, IntegrationAukroOfferForm).PropertyPanel.Price = If(Model.Product Is Nothing, 0D, Model.Product.GetPrice)
            End If
        End Sub

        Private Sub Form_PropertyPanel_BuyNowPriceChanged(Value As Decimal)
            ' Any edit stores an explicit value, which the offer then treats as an override of the
            ' product price.
            Model.PriceBuyNow = Value
        End Sub

        Private Sub Form_PropertyPanel_PriceChanged(Value As Decimal)
            Model.PriceStart = Value
        End Sub

        Private Sub Form_PropertyPanel_StockQuantityChanged(StockQuantityChecked As Boolean)

            ' A checked stock box stores Nothing, meaning the quantity follows stock. Unchecking
            ' copies the product's available quantity as a fixed value, or 1 without a product.
            If StockQuantityChecked Then
                Model.Quantity = Nothing
            ElseIf Model.Product IsNot Nothing Then
                ' CInt rounds to the nearest integer, halves to even, if QuantityAvailable is
                ' fractional. For example 3.5 becomes 4 and 2.5 becomes 2.
                Model.Quantity = CInt(Model.Product.QuantityAvailable)
            Else
                Model.Quantity = 1
            End If
            ' Refreshes the box so it shows the new mode's quantity right away.
            SetQuantityView()
        End Sub

        Private Sub SetQuantityView()
            ' Called after Quantity changes and at the start of GetViewModel so the panel and the
            ' model agree.
            PropertyComponent.Quantity = GetQuantityView()
        End Sub

        Private Sub Form_PropertyPanel_QuantityChanged(Quantity As Integer)
            ' Edits are ignored while Quantity is Nothing. Typing in the box therefore cannot
            ' leave stock-following mode; only the stock checkbox can.
            If Model.Quantity.HasValue Then
                Model.Quantity = Quantity
            End If
        End Sub

        Private Sub Form_PropertyPanel_IterationTypeChanged(IterationType As IntegrationAukroOfferIterationType)
            ' Stores whichever iteration type the panel reports, with no check against the
            ' iterative checkbox.
            Model.IterationType = IterationType
        End Sub

        Private Sub Form_PropertyPanel_IterativeListingChanged(IterativeListingChecked As Boolean)
            ' Only unchecking writes to the model (None). Checking leaves IterationType unchanged
            ' until the panel raises IterationTypeChanged.
            If Not IterativeListingChecked Then
                Model.IterationType = IntegrationAukroOfferIterationType.None
            End If
        End Sub

        ''' <summary>
        ''' Automatic listing forces iterative listing with the IterateStartingQuantity type on the panel.
        ''' Model.IterationType changes here only through the panel's own change events.
        ''' </summary>
        Private Sub Form_PropertyPanel_AutomaticListingChanged(AutomaticListingChecked As Boolean)
            ' The listing type has only two states here: Automatic while the box is checked,
            ' OneTime otherwise.
            Model.ListingType = If(AutomaticListingChecked,
            IntegrationAukroOfferListingType.Automatic,
            IntegrationAukroOfferListingType.OneTime
            )

            ' Unchecking automatic listing leaves the iterative checkbox and type as they are.
            If AutomaticListingChecked Then
                PropertyComponent.IterativeListingChecked = True
                PropertyComponent.IterationType = IntegrationAukroOfferIterationType.IterateStartingQuantity
            End If
        End Sub

        Protected Overrides Function GetViewModel(ByVal Model As IntegrationAukroOffer) As OfferViewModel
            ' Pushed first so the quantity box is set before the other panel values.
            SetQuantityView()

            ' The offer's own start price wins, then the product price, then 0. For example, with
            ' PriceStart Nothing and a product price of 120, the panel shows 120 and the override
            ' box is unchecked.
            PropertyComponent.Price = If(Model.PriceStart Is Nothing, If(Model.Product Is Nothing, 0D, Model.Product.GetPrice), Model.PriceStart.GetValueOrDefault)
            PropertyComponent.PriceOverride = Model.PriceStart IsNot Nothing
            ' The buy-now price follows the same fallback as the start price.
            PropertyComponent.BuyNowPrice = If(Model.PriceBuyNow Is Nothing, If(Model.Product Is Nothing, 0D, Model.Product.GetPrice), Model.PriceBuyNow.GetValueOrDefault)
            PropertyComponent.BuyNowPriceOverride = Model.PriceBuyNow IsNot Nothing
            ' The category picker is locked while the category is dynamic. The override toggle
            ' needs a category to exist, and its pressed state mirrors HasDynamicCategory.
            DirectCast(Form, IntegrationAukroOfferForm).CategoryButtonEnabled = Not Model.HasDynamicCategory
            DirectCast(Form, IntegrationAukroOfferForm).CategoryOverrideButtonEnabled = Model.Category IsNot Nothing
            DirectCast(Form, IntegrationAukroOfferForm).CategoryOverrideButtonStatus = Model.HasDynamicCategory

            ' For automatic listings the iterative checkbox is not set from the model here; it is
            ' left to the automatic-listing logic, which forces it on.
            PropertyComponent.AutomaticListingChecked = Model.ListingType = IntegrationAukroOfferListingType.Automatic
            If Model.ListingType <> IntegrationAukroOfferListingType.Automatic Then
                PropertyComponent.IterativeListingChecked = Not Model.IterationType = IntegrationAukroOfferIterationType.None
            End If

            ' With None the panel keeps whatever type it already shows, since None only means
            ' iterative listing is off.
            If Model.IterationType <> IntegrationAukroOfferIterationType.None Then
                PropertyComponent.IterationType = Model.IterationType
            End If

            ' The stock box is checked exactly when Quantity is Nothing, matching the rule in the
            ' stock handler.
            PropertyComponent.StockQuantityChecked = Not Model.Quantity.HasValue

            ' Must run before SelectedAccount is resolved below, because this call registers the
            ' account view models that GetViewModel then looks up.
            Dim AccountCollection = GetAccountViewModelCollection()

            ' With no account on the offer, the first account in the database is preselected.
            ' First throws InvalidOperationException if there are no accounts, and the category
            ' section stays empty until a category is chosen.
            Return New OfferViewModel With {
                .Title = AukroOfferHelper.GetTitle(Model, Configuration, Setting, DB),
                .Description = AukroOfferHelper.GetDescription(Model, Setting, DB),
                .ProductEnabled = Model.Product IsNot Nothing,
                .Propagation = GetPropagationViewModel(Model),
                .SelectedAccount = AccountViewModelMapper.GetViewModel(If(Model.Account, DB.IntegrationAukroAccount.First)),
                .AccountCollection = AccountCollection,
                .Category = If(Model.Category Is Nothing, Nothing, GetCategoryViewModel(Model.Category))
            }
        End Function

        ''' <summary>
        ''' Reuses an account's existing view model when there is one, so repeated builds return the
        ''' same instances and selection by reference still works. Each entry shows the account's
        ''' Login.
        ''' </summary>
        Private Function GetAccountViewModelCollection() As IEnumerable(Of ComboBoxItemViewModel)
            Dim List As New List(Of ComboBoxItemViewModel)

            For Each Model As IntegrationAukroAccount In DB.IntegrationAukroAccount.ToList
                If Not AccountViewModelMapper.HasViewModel(Model) Then
                    AccountViewModelMapper.SetViewModel(Model, New ComboBoxItemViewModel With {
                        .Value = Model.Login
                    })
                End If
                List.Add(AccountViewModelMapper.GetViewModel(Model))
            Next
            Return List
        End Function

        ''' <summary>
        ''' Combines the breadcrumb path with the editable parameter list for that category.
        ''' </summary>
        Private Function GetCategoryViewModel(Category As IntegrationAukroCategory) As OfferCategoryViewModel
            Return New OfferCategoryViewModel With {
                .CategoryPath = GetCategoryPath(Category),
                .ParameterCollection = GetParameterViewModelCollection(Category)
            }
        End Function

        ''' <summary>
        ''' Reads the parameter fields from Model.Category; both callers pass that same category.
        ''' Each view model is built by the getter for its type and registered in
        ''' ParameterViewModelMapper, which the change events need.
        ''' </summary>
        Private Function GetParameterViewModelCollection(Category As IntegrationAukroCategory) As ParameterCollectionViewModel
            Dim ParameterCollection = New List(Of IParameterViewModel)

            For Each CategoryParameter As IntegrationAukroCategoryParameter In Model.Category.GetParameterFields
                Dim ParameterViewModel As IParameterViewModel = ParameterViewModelGetterMapping(CategoryParameter.Parameter.Type).Invoke(CategoryParameter)

                ParameterCollection.Add(ParameterViewModel)
                ParameterViewModelMapper.SetViewModel(CategoryParameter, ParameterViewModel)
            Next
            Return New ParameterCollectionViewModel With {
                .ParameterCollection = ParameterCollection
            }
        End Function

        ''' <summary>
        ''' Walks up the parents recursively. The root's Nothing parent yields an empty string, so
        ''' only the root name is used. For example, a chain A, B, C gives "A &gt; B &gt; C".
        ''' </summary>
        Private Function GetCategoryPath(Category As IntegrationAukroCategory) As String
            If Category IsNot Nothing Then
                Dim Parent As String = GetCategoryPath(Category.Parent)
                Return If(Parent = String.Empty, Category.Name, Parent & " > " & Category.Name)
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' The field stays enabled unless this is parameter id 18152, the offer stores no value of
        ''' its own, and the product has a non-empty Code. Only that case locks the field.
        ''' </summary>
        Private Function GetDecimalParameterViewModel(CategoryParameter As IntegrationAukroCategoryParameter) As IParameterViewModel
            Return New TextBoxParameterViewModel(Of Decimal?) With {
                .Name = GetParameterName(CategoryParameter),
                .Enabled = Model.ParameterCollection.Any(Function(x) x.CategoryParameter Is CategoryParameter) OrElse CategoryParameter.Parameter.Id <> 18152 OrElse Model.Product Is Nothing OrElse String.IsNullOrEmpty(Model.Product.Code),
                .Value = GetDecimalParameterValue(CategoryParameter)
            }
        End Function

        ''' <summary>
        ''' Uses the same enable rule as the decimal field. For id 18152 the product code also
        ''' appears as the default value.
        ''' </summary>
        Private Function GetStringParameterViewModel(CategoryParameter As IntegrationAukroCategoryParameter) As IParameterViewModel
            Return New TextBoxParameterViewModel(Of String) With {
                .Name = GetParameterName(CategoryParameter),
                .Enabled = Model.ParameterCollection.Any(Function(x) x.CategoryParameter Is CategoryParameter) OrElse CategoryParameter.Parameter.Id <> 18152 OrElse Model.Product Is Nothing OrElse String.IsNullOrEmpty(Model.Product.Code),
                .Value = GetStringParameterValue(CategoryParameter)
            }
        End Function

        Private Function GetDecimalParameterValue(CategoryParameter As IntegrationAukroCategoryParameter) As Decimal?
            Dim ParameterValue As Decimal?
            ' SingleOrDefault throws if two offer parameters point at the same category parameter,
            ' so at most one per category parameter is kept. The setters below keep this rule.
            Dim CurrentParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
            Dim Result As Decimal = 0D
            ' Parsed with the invariant culture and only a decimal point allowed. "12.5" gives
            ' 12.5, while "-3", "1,000" or a stored Nothing fail and leave the field empty.
            If CurrentParameter IsNot Nothing AndAlso
               Decimal.TryParse(CurrentParameter.Value, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, Result) Then
                ParameterValue = Result
            Else
                ParameterValue = Nothing
            End If
            Return ParameterValue
        End Function

        Private Function GetStringParameterValue(CategoryParameter As IntegrationAukroCategoryParameter) As String
            Dim ParameterValue As String
            Dim CurrentParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
            ' The offer's own value comes first, then the product code for parameter id 18152,
            ' then an empty string.
            If CurrentParameter IsNot Nothing Then
                ParameterValue = CurrentParameter.Value
            ElseIf CategoryParameter.ParameterId = 18152 AndAlso Model.Product IsNot Nothing AndAlso Not String.IsNullOrEmpty(Model.Product.Code) Then
                ParameterValue = Model.Product.Code
            Else
                ParameterValue = String.Empty
            End If
            Return ParameterValue
        End Function

        Private Sub SetDecimalParameterViewModel(ViewModel As IParameterViewModel, CategoryParameter As IntegrationAukroCategoryParameter)
            With DirectCast(ViewModel, TextBoxParameterViewModel(Of Decimal?))
                ' A non-null value creates the offer parameter if needed, or updates it. A null
                ' value removes an existing one from the context, so an empty field means no
                ' stored parameter.
                Dim OfferParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
                If .Value IsNot Nothing Then
                    If OfferParameter Is Nothing Then
                        OfferParameter = DB.IntegrationAukroOfferParameter.Create
                        OfferParameter.CategoryParameter = CategoryParameter
                        Model.ParameterCollection.Add(OfferParameter)
                    End If
                    ' Written with the invariant culture so GetDecimalParameterValue can parse it
                    ' back. For example, 12.5 is stored as "12.5" whatever the UI culture.
                    OfferParameter.Value = .Value.Value.ToString(CultureInfo.InvariantCulture)
                ElseIf OfferParameter IsNot Nothing Then
                    DB.IntegrationAukroOfferParameter.Remove(OfferParameter)
                End If
            End With
        End Sub

        Private Sub SetStringParameterViewModel(ViewModel As IParameterViewModel, CategoryParameter As IntegrationAukroCategoryParameter)
            With DirectCast(ViewModel, TextBoxParameterViewModel(Of String))
                Dim OfferParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
                ' Null and empty strings are treated alike: both remove the stored parameter
                ' instead of saving an empty value.
                If Not String.IsNullOrEmpty(.Value) Then
                    If OfferParameter Is Nothing Then
                        OfferParameter = DB.IntegrationAukroOfferParameter.Create
                        OfferParameter.CategoryParameter = CategoryParameter
                        Model.ParameterCollection.Add(OfferParameter)
                    End If
                    OfferParameter.Value = .Value
                ElseIf OfferParameter IsNot Nothing Then
                    DB.IntegrationAukroOfferParameter.Remove(OfferParameter)
                End If
            End With
        End Sub

        Private Function GetSingleSelectionParameterViewModel(CategoryParameter As IntegrationAukroCategoryParameter) As IParameterViewModel
            ' Registers a view model per option before the items and the selection below are
            ' resolved through the mapper.
            For Each ParameterOption As IntegrationAukroParameterOption In CategoryParameter.Parameter.OptionCollection
                ParameterOptionViewModelMapper.SetViewModel(ParameterOption, New ComboBoxItemViewModel With {.Value = ParameterOption.Name})
            Next

            ' The helper decides the selected option, which can be an inherited choice when the
            ' offer has no selection of its own.
            Dim Selected As IntegrationAukroParameterOption = AukroOfferHelper.GetSelectedParameterOption(Model, CategoryParameter, Configuration, DB)

            ' The combo can be edited when the offer has its own selection, or when the parameter
            ' has no Setting and so nothing to inherit.
            Dim ParameterViewModel = New OverridableComboBoxParameterViewModel With {
                .Name = GetParameterName(CategoryParameter),
                .ComboBox = New OverridableComboBoxComponentViewModel With {
                    .Enabled = HasCustomSelection(CategoryParameter) OrElse CategoryParameter.Parameter.Setting Is Nothing,
                    .ItemCollection = CategoryParameter.Parameter.OptionCollection.Select(
                        Function(Model As IntegrationAukroParameterOption) As ComboBoxItemViewModel
                            Return ParameterOptionViewModelMapper.GetViewModel(Model)
                        End Function
                    ),
                    .SelectedItem = If(Selected Is Nothing, Nothing, ParameterOptionViewModelMapper.GetViewModel(Selected))
                }
            }

            ' The override button exists only for parameters with a Setting. It is enabled only
            ' while the selection is still inherited.
            If CategoryParameter.Parameter.Setting IsNot Nothing Then
                ParameterViewModel.ComboBox.OverrideButton = New ParameterOverrideButtonViewModel With {
                    .Enabled = Not HasCustomSelection(CategoryParameter)
                }
            End If

            Return ParameterViewModel
        End Function

        Private Function HasCustomSelection(CategoryParameter As IntegrationAukroCategoryParameter) As Boolean
            ' A custom selection means the offer has a parameter row for this category parameter
            ' with at least one option. A row with no options does not count.
            Return Model.ParameterCollection.Any(Function(x) x.CategoryParameter Is CategoryParameter AndAlso
                                                             x.OptionCollection.Any)
        End Function

        Private Sub SetSingleSelectionParameterViewModel(ViewModel As IParameterViewModel, CategoryParameter As IntegrationAukroCategoryParameter)
            With DirectCast(ViewModel, OverridableComboBoxParameterViewModel)
                Dim OfferParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
                ' Keeps exactly one option for a single selection. It adds the selected option if
                ' missing and removes all others; no selection removes the whole offer parameter.
                If .ComboBox.SelectedItem IsNot Nothing Then
                    Dim SelectedOption As IntegrationAukroParameterOption = ParameterOptionViewModelMapper.GetModel(.ComboBox.SelectedItem)
                    If OfferParameter Is Nothing Then
                        OfferParameter = DB.IntegrationAukroOfferParameter.Create
                        OfferParameter.CategoryParameter = CategoryParameter
                        Model.ParameterCollection.Add(OfferParameter)
                        DB.IntegrationAukroOfferParameter.Add(OfferParameter)
                    End If
                    Dim OfferOption As IntegrationAukroOfferParameterOption = OfferParameter.OptionCollection.SingleOrDefault(Function(x) x.ParameterOption Is SelectedOption)
                    If OfferOption Is Nothing Then
                        OfferOption = DB.IntegrationAukroOfferParameterOption.Create
                        OfferOption.ParameterOption = SelectedOption
                        OfferParameter.OptionCollection.Add(OfferOption)
                        DB.IntegrationAukroOfferParameterOption.Add(OfferOption)
                    End If
                    ' ToList copies the matches before removing, so the collection is not changed
                    ' while it is being enumerated.
                    For Each Relic As IntegrationAukroOfferParameterOption In OfferParameter.OptionCollection.Where(Function(x) Not x.ParameterOption Is SelectedOption).ToList
                        DB.IntegrationAukroOfferParameterOption.Remove(Relic)
                    Next
                ElseIf OfferParameter IsNot Nothing Then
                    DB.IntegrationAukroOfferParameter.Remove(OfferParameter)
                End If
            End With
        End Sub

        Private Function GetMultiSelectionParameterViewModel(CategoryParameter As IntegrationAukroCategoryParameter) As IParameterViewModel
            For Each ParameterOption As IntegrationAukroParameterOption In CategoryParameter.Parameter.OptionCollection
                ParameterOptionViewModelMapper.SetViewModel(ParameterOption, New ComboBoxItemViewModel With {.Value = ParameterOption.Name})
            Next

            ' Used below to preselect the options the offer already stores. With no stored
            ' parameter the selection starts empty.
            Dim OfferParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)

            Return New ListBoxParameterViewModel(Of ComboBoxItemViewModel) With {
                .Name = GetParameterName(CategoryParameter),
                .ItemCollection = CategoryParameter.Parameter.OptionCollection.Select(
                    Function(Model As IntegrationAukroParameterOption) As ComboBoxItemViewModel
                        Return ParameterOptionViewModelMapper.GetViewModel(Model)
                    End Function
                ),
                .SelectedItemCollection = If(OfferParameter Is Nothing, New List(Of ComboBoxItemViewModel), OfferParameter.OptionCollection.Select(Function(Model As IntegrationAukroOfferParameterOption) As ComboBoxItemViewModel
                                                                                                                                                      Return ParameterOptionViewModelMapper.GetViewModel(Model.ParameterOption)
                                                                                                                                                  End Function).ToList)
            }
        End Function

        Private Sub SetMultiSelectionParameterViewModel(ViewModel As IParameterViewModel, CategoryParameter As IntegrationAukroCategoryParameter)
            With DirectCast(ViewModel, ListBoxParameterViewModel(Of ComboBoxItemViewModel))
                Dim OfferParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
                Dim RemovalOptionCollection As List(Of IntegrationAukroOfferParameterOption)

                ' Diffs the stored options against the selection. Every stored option starts as a
                ' removal candidate, kept ones are struck off, and missing ones are added. For
                ' example, stored {A, B} and selected {B, C} adds C and removes A.
                If .SelectedItemCollection.Any Then
                    If OfferParameter Is Nothing Then
                        OfferParameter = DB.IntegrationAukroOfferParameter.Create
                        OfferParameter.CategoryParameter = CategoryParameter
                        Model.ParameterCollection.Add(OfferParameter)
                    End If
                    RemovalOptionCollection = OfferParameter.OptionCollection.ToList
                    For Each SelectedModel As IntegrationAukroParameterOption In .SelectedItemCollection.Select(Function(x) ParameterOptionViewModelMapper.GetModel(x))
                        Dim OfferOption As IntegrationAukroOfferParameterOption = OfferParameter.OptionCollection.SingleOrDefault(Function(x) x.ParameterOption Is SelectedModel)
                        If OfferOption Is Nothing Then
                            OfferOption = DB.IntegrationAukroOfferParameterOption.Create
                            OfferOption.ParameterOption = SelectedModel
                            OfferParameter.OptionCollection.Add(OfferOption)
                        Else
                            RemovalOptionCollection.Remove(OfferOption)
                        End If
                    Next
                    For Each RemovalOption As IntegrationAukroOfferParameterOption In RemovalOptionCollection
                        DB.IntegrationAukroOfferParameterOption.Remove(RemovalOption)
                    Next
                ElseIf OfferParameter IsNot Nothing Then
                    DB.IntegrationAukroOfferParameter.Remove(OfferParameter)
                End If
            End With
        End Sub

        Private Shared Function GetParameterName(CategoryParameter As IntegrationAukroCategoryParameter) As String
            ' Required parameters get a suffix on their displayed name; the stored name is
            ' unchanged.
            Return If(CategoryParameter.Required, $"{CategoryParameter.Parameter.Name} (povinný)", CategoryParameter.Parameter.Name)
        End Function

        Private Function GetPropagationViewModel(ByVal Model As IntegrationAukroOffer) As OfferPropagationViewModel
            Dim ViewModel As New OfferPropagationViewModel

            ' Each flag uses the offer's own value, then the product's matching propagation flag,
            ' then False without a product.
            ViewModel.Bold = If(Model.PropagationBold,
                    If(Model.Product Is Nothing, False, Model.Product.IntegrationAukroOfferPropagationBold))
            ' A checkbox is editable only when the offer overrides the flag or has no product.
            ' Otherwise it shows the inherited product value read-only.
            ViewModel.BoldEnabled = (Model.PropagationBold IsNot Nothing) OrElse (Model.Product Is Nothing)

            ViewModel.Highlight = If(Model.PropagationHighlight,
                    If(Model.Product Is Nothing, False, Model.Product.IntegrationAukroOfferPropagationHighlight))
            ViewModel.HighlightEnabled = (Model.PropagationHighlight IsNot Nothing) OrElse (Model.Product Is Nothing)

            ViewModel.Prior = If(Model.PropagationPrior,
                    If(Model.Product Is Nothing, False, Model.Product.IntegrationAukroOfferPropagationPrior))
            ViewModel.PriorEnabled = (Model.PropagationPrior IsNot Nothing) OrElse (Model.Product Is Nothing)

            Return ViewModel
        End Function

        Private Sub Form_AccountChanged(ViewModel As ComboBoxItemViewModel, Sender As IntegrationAukroOfferForm)
            ' Maps the chosen combo item back to its account through the mapper that built the
            ' list.
            Model.Account = AccountViewModelMapper.GetModel(ViewModel)
        End Sub

        Private Sub Form_CategoryClicked(Sender As IntegrationAukroOfferForm)
            ' Using disposes the selection controller after the dialog closes. Cancelling leaves
            ' the category and parameters untouched.
            Using Controller As New IntegrationAukroCategorySelectionFormController(DB)
                Dim FormModel As New IntegrationAukroCategoryFormModel With {
                    .SelectedCategory = Model.Category
                }

                If Controller.ShowDialog(FormModel) = DialogResult.OK Then
                    Model.Category = FormModel.SelectedCategory
                    ' Choosing a category by hand always turns off the dynamic category.
                    Model.HasDynamicCategory = False

                    Dim NewCategoryParameterFields = Model.Category.GetParameterFields

                    ' Offer parameters whose category parameter is not a field of the new category
                    ' are removed. Values that the new category also uses are kept.
                    For Each Relic As IntegrationAukroOfferParameter In Model.ParameterCollection.ToList
                        If Not NewCategoryParameterFields.Any(Function(x) x Is Relic.CategoryParameter) Then
                            DB.IntegrationAukroOfferParameter.Remove(Relic)
                        End If
                    Next
                    ' Rebuilds the category view model, which also registers the new parameter
                    ' view models for the change events.
                    Sender.SetViewModel(GetCategoryViewModel(Model.Category))
                End If
            End Using
        End Sub

        Private Sub Form_CategoryOverrideClicked(Sender As IntegrationAukroOfferForm)
            ' Toggles the dynamic category and syncs both buttons with the new state.
            Model.HasDynamicCategory = Not Model.HasDynamicCategory
            Sender.CategoryButtonEnabled = Not Model.HasDynamicCategory
            Sender.CategoryOverrideButtonStatus = Model.HasDynamicCategory

            ' Turning the dynamic category off opens the picker at once, so a category is chosen
            ' by hand.
            If Not Model.HasDynamicCategory Then
                Form_CategoryClicked(Sender)
            End If
        End Sub

        ''' <summary>
        ''' If the offer has its own selection, it is removed so the parameter falls back to the
        ''' helper's selection. Otherwise the combo's current item is stored as the offer's own
        ''' selection. The combo is then refreshed from the new state.
        ''' </summary>
        Private Sub Form_ParameterOverrideClicked(Sender As IntegrationAukroOfferForm, ViewModel As IParameterViewModel)
            ' The view model must have been registered by GetParameterViewModelCollection, or no
            ' category parameter is found.
            Dim CategoryParameter As IntegrationAukroCategoryParameter = ParameterViewModelMapper.GetModel(ViewModel)
            If HasCustomSelection(CategoryParameter) Then
                Dim OfferParameter As IntegrationAukroOfferParameter = Model.ParameterCollection.SingleOrDefault(Function(x) x.CategoryParameter Is CategoryParameter)
                If OfferParameter IsNot Nothing Then
                    DB.IntegrationAukroOfferParameter.Remove(OfferParameter)
                End If
            Else
                ' Saving the combo's current item makes it the offer's own selection through the
                ' single-selection setter.
                SetSingleSelectionParameterViewModel(ViewModel, CategoryParameter)
            End If

            ' Re-resolved after the change, so the combo shows either the new own selection or the
            ' inherited one.
            Dim Selected = AukroOfferHelper.GetSelectedParameterOption(Model, CategoryParameter, Configuration, DB)

            With DirectCast(ViewModel, OverridableComboBoxParameterViewModel).ComboBox
                ' Same enable rules as GetSingleSelectionParameterViewModel. OverrideButton exists
                ' here because only parameters with a Setting show the override button.
                .Enabled = HasCustomSelection(CategoryParameter) OrElse CategoryParameter.Parameter.Setting Is Nothing
                .SelectedItem = If(Selected Is Nothing, Nothing, ParameterOptionViewModelMapper.GetViewModel(Selected))
                .OverrideButton.Enabled = Not HasCustomSelection(CategoryParameter)
            End With

            Sender.SetViewModel(ViewModel)
        End Sub

        Private Sub Form_ParameterValueChanged(Sender As IntegrationAukroOfferForm, ViewModel As IParameterViewModel)
            Dim CategoryParameter As IntegrationAukroCategoryParameter = ParameterViewModelMapper.GetModel(ViewModel)
            ' Finds the setter through the parameter's type, so each field change is saved at once
            ' rather than when the form closes.
            ParameterViewModelSetterMapping(CategoryParameter.Parameter.Type).Invoke(ViewModel, CategoryParameter)
        End Sub

        Private Sub Form_PropagationBoldChanged(Sender As IntegrationAukroOfferForm, Value As Boolean)
            ' Changes are ignored while the flag is inherited from the product. They are stored
            ' only when the offer already overrides it or has no product.
            If Model.PropagationBold IsNot Nothing OrElse Model.Product Is Nothing Then
                Model.PropagationBold = Value
            End If
        End Sub

        Private Sub Form_PropagationHighlightChanged(Sender As IntegrationAukroOfferForm, Value As Boolean)
            ' Same rule as bold: an inherited highlight flag is not overwritten from the form.
            If Model.PropagationHighlight IsNot Nothing OrElse Model.Product Is Nothing Then
                Model.PropagationHighlight = Value
            End If
        End Sub

        Private Sub Form_PropagationPriorChanged(Sender As IntegrationAukroOfferForm, Value As Boolean)
            ' Same rule as bold and highlight for the prior flag.
            If Model.PropagationPrior IsNot Nothing OrElse Model.Product Is Nothing Then
                Model.PropagationPrior = Value
            End If
        End Sub

        Private Sub Form_ShowProductRequest(Sender As IntegrationAukroOfferForm)
            Dim Controller As New ProductFormController(DB)
            ' Pending changes are stored before the product dialog opens. The dialog's result then
            ' decides whether CancelChanges or RevertChanges follows.
            DB.StoreChanges()
            If Controller.ShowDialog(DB.Product.Find(Model.IdProduct)) = DialogResult.OK Then
                DB.CancelChanges()
            Else
                DB.RevertChanges()
            End If
        End Sub
    End Class
End Namespace
