' Runs the sale item editor that also lists configurations. It builds an
' ItemWithConfigurationViewModel from the SellItem, opens ItemFormWithConfiguration through the
' base dialog, and writes title, quantity, date and price changes directly onto the model. Editing
' or removing a configuration row goes through the mapper to reach the SellItemConfiguration, then
' rebuilds the whole view model and assigns it back to the form so the screen matches the model.
' Price and VAT handlers keep Price, Base and Vat in step using the same arithmetic as the plain
' item editor. Product and sale links open nested dialogs on the shared context, storing changes
' first and cancelling or reverting them by the result.
Imports System.ComponentModel
Imports Ralvaro.App.Desktop.Forms.Sell
Imports Ralvaro.App.Desktop.ViewModels.Sell
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database
Imports Ralvaro.Model
Imports WinFormToolkit

Namespace Controllers.Form.Sell
    Friend Class ItemWithConfigurationFormController
        Inherits FormController(Of SellItem, ItemWithConfigurationViewModel)

        ''' <summary>
        ''' Dialog used to edit one configuration row, working on the same context.
        ''' </summary>
        Private ReadOnly Controller As ItemConfigurationFormController
        ''' <summary>
        ''' Converts in both directions between configuration rows shown in the form and
        ''' SellItemConfiguration models.
        ''' </summary>
        Private ReadOnly Mapper As ViewModelMapper(Of SellItemConfiguration, ItemConfigurationRowViewModel)
        ''' <summary>
        ''' Set by Show and read by GetViewModel to disable the link back to the opening screen.
        ''' </summary>
        Private Source As SellItemFormController.SourceType

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            Controller = New ItemConfigurationFormController(DB)
            Mapper = New ViewModelMapper(Of SellItemConfiguration, ItemConfigurationRowViewModel)
        End Sub

        ''' <summary>
        ''' Source is assigned before calling the base ShowDialog, because the view model built for
        ''' the form reads it.
        ''' </summary>
        Overloads Function Show(Model As SellItem, Source As SellItemFormController.SourceType) As DialogResult
            Me.Source = Source
            Return MyBase.ShowDialog(Model)
        End Function

        ''' <summary>
        ''' Each form event is wired here. The configuration events pass the affected row and the
        ''' form, and the handlers use the form to refresh it.
        ''' </summary>
        Protected Overrides Function CreateForm() As Forms.IForm(Of ItemWithConfigurationViewModel)
            Dim Form As New ItemFormWithConfiguration
            AddHandler Form.TitleChanged, AddressOf Form_TitleChanged
            AddHandler Form.QuantityChanged, AddressOf Form_QuantityChanged
            AddHandler Form.DateChanged, AddressOf Form_DateChanged
            AddHandler Form.AddNewConfigurationRequest, AddressOf Form_AddNewConfigurationRequest
            AddHandler Form.AddExistingConfigurationRequest, AddressOf Form_AddExistingConfigurationRequest
            AddHandler Form.EditConfigurationRequest, AddressOf Form_EditConfigurationRequest
            AddHandler Form.RemoveConfigurationRequest, AddressOf Form_RemoveConfigurationRequest
            AddHandler Form.ShowProductRequest, AddressOf Form_ShowProductRequest
            AddHandler Form.ShowSellRequest, AddressOf Form_ShowSellRequest
            AddHandler Form.ShowShopAukroRequest, AddressOf Form_ShowShopAukroRequest
            AddHandler Form.PriceChangeRequest, AddressOf Form_PriceChangeRequest
            AddHandler Form.VatInclusionChangeRequest, AddressOf Form_VatInclusionChangeRequest
            AddHandler Form.VatRateChangeRequest, AddressOf Form_VatRateChangeRequest

            Return Form
        End Function

        ''' <summary>
        ''' Here the product link depends only on the item having a product and not being opened
        ''' from one. Title and quantity stay editable for every item type.
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As SellItem) As ItemWithConfigurationViewModel
            Dim ViewModel As New ItemWithConfigurationViewModel() With {
                .Title = Model.Title,
                .Date = Model.Date,
                .Price = GetPriceViewModel(Model),
                .QuantityWithoutConfiguration = Model.QuantityWithoutUnit,
                .ProductEnabled = Model.Product IsNot Nothing AndAlso Source <> SellItemFormController.SourceType.Product,
                .SellEnabled = Model.Sell IsNot Nothing AndAlso Source <> SellItemFormController.SourceType.Sell,
                .ShopAukroEnabled = Model.IntegrationAukroDealCollection.Any(),
                .Configuration = GetConfigurationRowViewModel(Model)
            }

            Return ViewModel
        End Function

        ''' <summary>
        ''' Applies the same rules as ItemFormController.GetPriceViewModel. Value is the net base
        ''' only for a VAT payer whose stored VAT is excluded, so Base 100 with Price 121 shows 100.
        ''' Missing VAT data falls back to the postage or item defaults. The rate list loads all Vat
        ''' rows and labels each one like "21 %".
        ''' </summary>
        Private Function GetPriceViewModel(Model As SellItem) As PriceViewModel
            Dim Setting = My.Application.DefinitionRepository.Setting
            Dim ItemPriceViewModel = New PriceViewModel() With {
                .Value = If(
                    Setting.OwnerIsVatPayer AndAlso Model.SellItemVat IsNot Nothing AndAlso Not Model.SellItemVat.IsIncluded,
                    Model.SellItemVat.Base,
                    Model.Price
                )
            }

            If Setting.OwnerIsVatPayer Then
                ItemPriceViewModel.Vat = New VatViewModel() With {
                    .IsIncluded = If(
                        Model.SellItemVat IsNot Nothing,
                        Model.SellItemVat.IsIncluded,
                        If(
                            Model.Type = SellItemType.Postage,
                            Setting.SellPostageVatIncluded,
                            Setting.SellItemVatIncluded
                        )
                    ),
                    .SelectedRate = If(
                        Model.SellItemVat IsNot Nothing,
                        Model.SellItemVat.Rate,
                        If(
                            Model.Type = SellItemType.Postage,
                            Setting.SellPostageVatRate,
                            Setting.SellItemVatRate
                        )
                    ),
                    .RateCollection = DB.Vat _
                        .ToList() _
                        .Select(Function(x As Vat) _
                        New KeyValueViewModel(Of Byte, String)() With {
                            .Key = x.Value,
                            .Value = $"{ x.Value} %"
                        }).ToList()
                }
            End If

            Return ItemPriceViewModel
        End Function

        Private Function GetConfigurationRowViewModel(Model As SellItem) As BindingList(Of ItemConfigurationRowViewModel)
            Return New BindingList(Of ItemConfigurationRowViewModel)
        End Function

        Private Sub Form_TitleChanged(Sender As ItemFormWithConfiguration, Value As String)
            Me.Model.Title = Value
        End Sub

        ''' <summary>
        ''' Value already arrives as Int16, so no conversion is needed here.
        ''' </summary>
        Private Sub Form_QuantityChanged(Sender As ItemFormWithConfiguration, Value As Int16)
            Me.Model.QuantityWithoutUnit = Value
        End Sub

        Private Sub Form_DateChanged(Sender As ItemFormWithConfiguration, Value As Date)
            Me.Model.Date = Value
        End Sub

        Private Sub Form_AddNewConfigurationRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
        End Sub

        Private Sub Form_AddExistingConfigurationRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
        End Sub

        ''' <summary>
        ''' The row is mapped to its model before the dialog opens. On OK, the view model is rebuilt
        ''' from the item, and the edited configuration is mapped back to a row and set as
        ''' SelectedConfiguration.
        ''' </summary>
        Private Sub Form_EditConfigurationRequest(Row As ItemConfigurationRowViewModel, Sender As ItemFormWithConfiguration, e As EventArgs)
            Dim ConfigurationModel = Mapper.GetModel(Row)
            If Controller.ShowDialog(ConfigurationModel) = DialogResult.OK Then
                Sender.ViewModel = GetViewModel(Me.Model)
                Sender.ViewModel.SelectedConfiguration = Mapper.GetViewModel(ConfigurationModel)
            End If
        End Sub

        Private Sub Form_RemoveConfigurationRequest(Row As ItemConfigurationRowViewModel, Sender As ItemFormWithConfiguration, e As EventArgs)
            Dim ConfigurationModel = Mapper.GetModel(Row)

            ' A positive configuration quantity is returned to the item's own quantity before
            ' removal; for example, 3 unconfigured plus a configuration of 2 leaves 5. A zero or
            ' negative quantity leaves it unchanged.
            If ConfigurationModel.Quantity > 0 Then Me.Model.QuantityWithoutUnit += ConfigurationModel.Quantity

            ' Common removes the configuration through the sell_item to order_item_configuration
            ' relation. The form then gets a freshly built view model.
            Common.RemoveRelatedEntity("sell_item", "order_item_configuration", Me.Model, ConfigurationModel, DB)

            Sender.ViewModel = GetViewModel(Me.Model)
        End Sub

        Private Sub Form_ShowProductRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
            ' Changes are stored before the product dialog. OK leads to CancelChanges, and any
            ' other result leads to RevertChanges.
            Dim Controller = New ProductFormController(DB)
            DB.StoreChanges()
            If Controller.ShowDialog(DB.Product.Find(Me.Model.IdProduct)) = DialogResult.OK Then
                DB.CancelChanges()
            Else
                DB.RevertChanges()
            End If
        End Sub

        Private Sub Form_ShowSellRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
            ' Uses the same store, then cancel-or-revert sequence for the owning sale, looked up
            ' by IdSell.
            Dim Controller = New SellFormController(DB)
            DB.StoreChanges()
            If Controller.ShowDialog(DB.Sell.Find(Me.Model.IdSell)) = DialogResult.OK Then
                DB.CancelChanges()
            Else
                DB.RevertChanges()
            End If
        End Sub

        Private Sub Form_ShowShopAukroRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
            Common.ShowRelatedForm("sell_item", "shop_aukro_deal", Me.Model, DB)
        End Sub

        ''' <summary>
        ''' VAT payer status is read here from the first Setting row of the context, and First
        ''' throws if that set is empty. Value is gross when IsIncluded is set and net otherwise: at
        ''' rate 21, an included 121 gives Base 100 and Vat 21, and an excluded 100 gives Price 121
        ''' and Vat 21. Byte Rate divided by 100 is a Double, converted back with CDec.
        ''' </summary>
        Private Sub Form_PriceChangeRequest(Sender As ItemFormWithConfiguration, e As EventArgs, Value As Decimal)
            If DB.Setting.First().OwnerIsVatPayer Then
                ' Check for sale item vat initialization
                If Me.Model.SellItemVat Is Nothing Then
                    ' The new record is linked to this item before its Base and Vat are written.
                    Me.Model.SellItemVat = DB.SellItemVat.Create()
                    Me.Model.SellItemVat.SellItem = Me.Model
                End If

                If Me.Model.SellItemVat.IsIncluded Then
                    ' At rate 0 the value is used as the base with no division.
                    Me.Model.SellItemVat.Base = If(Me.Model.SellItemVat.Rate = 0,
                        Value, Value / CDec(1 + (Me.Model.SellItemVat.Rate / 100)))

                    Me.Model.SellItemVat.Vat = Value - Me.Model.SellItemVat.Base

                    Me.Model.Price = Value
                Else
                    Me.Model.Price = Value * CDec(1 + (Me.Model.SellItemVat.Rate / 100))

                    Me.Model.SellItemVat.Vat = Me.Model.Price - Value

                    Me.Model.SellItemVat.Base = Value
                End If
            Else
                Me.Model.Price = Value
            End If
        End Sub

        ''' <summary>
        ''' Price is the amount shown in the form, and IsVatIncluded says how to read it. A missing
        ''' SellItemVat is created, linked and added to the set. At rate 21, switching to excluded
        ''' with 100 gives Base 100, Price 121 and Vat 21; switching to included with 121 gives Base
        ''' 100 and Vat 21.
        ''' </summary>
        Private Sub Form_VatInclusionChangeRequest(Sender As ItemFormWithConfiguration, e As EventArgs, Price As Decimal, IsVatIncluded As Boolean)
            If Me.Model.SellItemVat Is Nothing Then
                Me.Model.SellItemVat = DB.SellItemVat.Create()
                Me.Model.SellItemVat.SellItem = Me.Model
                DB.SellItemVat.Add(Me.Model.SellItemVat)
            End If
            Me.Model.SellItemVat.IsIncluded = IsVatIncluded
            If IsVatIncluded Then
                Me.Model.Price = Price
                Me.Model.SellItemVat.Base = If(Me.Model.SellItemVat.Rate = 0,
                    Price, Price / CDec(1 + (Me.Model.SellItemVat.Rate / 100)))
            Else
                Me.Model.SellItemVat.Base = Price
                Me.Model.Price = Price * CDec(1 + (Me.Model.SellItemVat.Rate / 100))
            End If
            Me.Model.SellItemVat.Vat = Me.Model.Price - Me.Model.SellItemVat.Base
        End Sub

        ''' <summary>
        ''' The rate is stored before recalculating, so both branches use the new value. For
        ''' example, an excluded price of 100 changed to rate 10 gives Price 110, Base 100 and Vat
        ''' 10.
        ''' </summary>
        Private Sub Form_VatRateChangeRequest(Sender As ItemFormWithConfiguration, e As EventArgs, Price As Decimal, Value As Byte)
            If Me.Model.SellItemVat Is Nothing Then
                Me.Model.SellItemVat = DB.SellItemVat.Create()
                Me.Model.SellItemVat.SellItem = Me.Model
            End If
            Me.Model.SellItemVat.Rate = Value
            If Me.Model.SellItemVat.IsIncluded Then
                Me.Model.Price = Price
                Me.Model.SellItemVat.Base = If(Me.Model.SellItemVat.Rate = 0,
                        Price, Price / CDec(1 + (Me.Model.SellItemVat.Rate / 100)))
            Else
                Me.Model.SellItemVat.Base = Price
                Me.Model.Price = Price * CDec(1 + (Me.Model.SellItemVat.Rate / 100))
            End If
            Me.Model.SellItemVat.Vat = Me.Model.Price - Me.Model.SellItemVat.Base
        End Sub
    End Class
End Namespace
