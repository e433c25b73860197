' Runs the modal editor for a single sale item. It builds an ItemViewModel from the SellItem,
' opens ItemForm, and writes each change event straight onto the model as it happens, so edits are
' not held back until the dialog closes. When the owner is a VAT payer, the price, VAT inclusion
' and VAT rate handlers keep Price, SellItemVat.Base and SellItemVat.Vat in step, creating the
' SellItemVat record on first use. Source, set by ShowDialog, records which screen opened the
' editor so the link back to that product or sale is disabled. Linked product and sale dialogs run
' on the same context: changes are stored before each one, then cancelled or reverted according to
' its result.
Imports Ralvaro.App.Desktop.Forms.Sell
Imports Ralvaro.App.Desktop.ViewModels.Sell
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database
Imports WinFormToolkit
Imports Ralvaro.Model
Imports Ralvaro.App.Desktop.Controllers.Order
Imports Ralvaro.Platform

Namespace Controllers.Form.Sell
    Friend Class ItemFormController
        Inherits FormController(Of SellItem, ItemViewModel)

        ''' <summary>
        ''' Both helper controllers are created once and work against the same DB context as the
        ''' item edits.
        ''' </summary>
        Private ReadOnly AssemblyItemConfigurationController As AssemblyItemConfigurationFormController
        Private ReadOnly ParameterController As ParameterController

        ''' <summary>
        ''' Records which screen opened the editor. GetViewModel compares it with Product and Sell
        ''' to disable the link back to that same screen.
        ''' </summary>
        Private Source As SellItemFormController.SourceType

        Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            AssemblyItemConfigurationController = New AssemblyItemConfigurationFormController(DB)
            ParameterController = New ParameterController(DB)
        End Sub

        ''' <summary>
        ''' Source and Model must be assigned before GetViewModel runs, because it reads both.
        ''' StoreChanges is called before the form opens, and the dialog result goes to
        ''' HandleFormClosedEvent before it is returned.
        ''' </summary>
        Overloads Function ShowDialog(Model As SellItem, Source As SellItemFormController.SourceType) As DialogResult
            Me.Source = Source
            Me.Model = Model
            DB.StoreChanges()

            Form = CreateForm()
            Form.ViewModel = GetViewModel(Model)

            Dim Result = DirectCast(Form, System.Windows.Forms.Form).ShowDialog()
            HandleFormClosedEvent(Result)

            Return Result
        End Function

        ''' <summary>
        ''' Every request event of the form is wired to a handler here, which is what makes the
        ''' model change while the user edits.
        ''' </summary>
        Protected Overrides Function CreateForm() As Forms.IForm(Of ItemViewModel)
            Dim Form = New ItemForm()
            AddHandler Form.TitleChangeRequest, AddressOf Form_TitleChangeRequest
            AddHandler Form.PriceChangeRequest, AddressOf Form_PriceChangeRequest
            AddHandler Form.QuantityChangeRequest, AddressOf Form_QuantityChangeRequest
            AddHandler Form.DateChangeRequest, AddressOf Form_DateChangeRequest
            AddHandler Form.ShowParameterRequest, AddressOf Form_ShowParameterRequest
            AddHandler Form.ShowProductRequest, AddressOf Form_ShowProductRequest
            AddHandler Form.ShowSellRequest, AddressOf Form_ShowSellRequest
            AddHandler Form.ShowShopAukroRequest, AddressOf Form_ShowShopAukroRequest
            AddHandler Form.VatInclusionChangeRequest, AddressOf Form_VatInclusionChangeRequest
            AddHandler Form.VatRateChangeRequest, AddressOf Form_VatRateChangeRequest

            Return Form
        End Function

        ''' <summary>
        ''' Title and quantity are locked for postage items. The product link also needs the
        ''' ProductEnabled setting and an attached product.
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As SellItem) As ItemViewModel
            Dim Setting = My.Application.DefinitionRepository.Setting

            Return New ItemViewModel() With {
                .Date = Model.Date,
                .ParameterEnabled = False,
                .Price = GetPriceViewModel(Model, DB),
                .ProductEnabled = Setting.ProductEnabled AndAlso Model.Product IsNot Nothing AndAlso Source <> SellItemFormController.SourceType.Product,
                .Quantity = Model.QuantityWithoutUnit,
                .QuantityEnabled = Model.Type <> SellItemType.Postage,
                .SellEnabled = Model.Sell IsNot Nothing AndAlso Source <> SellItemFormController.SourceType.Sell,
                .ShopAukroEnabled = Model.IntegrationAukroDealCollection.Any,
                .Title = Model.Title,
                .TitleEnabled = Model.Type <> SellItemType.Postage
            }
        End Function

        ''' <summary>
        ''' Shared so other controllers can reuse it with their own context. Value shows the net
        ''' base only when the owner pays VAT and the stored VAT is excluded; otherwise it shows
        ''' Price. For example, Price 121 with Base 100 and IsIncluded False shows 100. With no
        ''' SellItemVat yet, inclusion and rate fall back to the postage or item defaults from the
        ''' settings.
        ''' </summary>
        Friend Shared Function GetPriceViewModel(Model As SellItem, DB As Ralvaro.Platform.Database.Context) As PriceViewModel
            Dim Setting = My.Application.DefinitionRepository.Setting

            Dim ItemPriceViewModel = New PriceViewModel() With {
                .Value = If(
                    Setting.OwnerIsVatPayer AndAlso Model.SellItemVat IsNot Nothing AndAlso Not Model.SellItemVat.IsIncluded,
                    Model.SellItemVat.Base,
                    Model.Price
                )
            }

            If Setting.OwnerIsVatPayer Then
                ' The rate list loads every Vat row with ToList before projecting it. Each rate
                ' becomes a key with a label such as "21 %".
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

        Private Sub Form_TitleChangeRequest(Value As String)
            Me.Model.Title = Value
        End Sub

        ''' <summary>
        ''' The entered Value is gross when IsIncluded is set and net otherwise. At rate 21, an
        ''' included 121 gives Base 100, Vat 21 and Price 121; an excluded 100 gives Price 121, Vat
        ''' 21 and Base 100. Byte Rate divided with / yields a Double, so CDec turns the factor back
        ''' into a Decimal before it meets Value.
        ''' </summary>
        Private Sub Form_PriceChangeRequest(Value As Decimal)
            If My.Application.DefinitionRepository.Setting.OwnerIsVatPayer Then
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

        Private Sub Form_QuantityChangeRequest(Value As Int32)
            ' Convert.ToInt16 throws OverflowException for values outside -32768 to 32767.
            Me.Model.QuantityWithoutUnit = Convert.ToInt16(Value)
        End Sub

        Private Sub Form_DateChangeRequest(Value As Date)
            Me.Model.Date = Value
        End Sub

        Private Sub Form_ShowParameterRequest(Sender As ItemForm, e As EventArgs)
            ' Items with an assembly edit their configuration through the assembly dialog; all
            ' other items go to the parameter editor.
            If Me.Model.Assembly IsNot Nothing Then
                AssemblyItemConfigurationController.ShowDialog(Me.Model)
            Else
                ParameterController.Edit(Me.Model)
            End If
        End Sub

        Private Sub Form_ShowProductRequest(Sender As ItemForm, e As EventArgs)
            ' The product dialog shares this context. Changes are stored first, then CancelChanges
            ' runs on OK and RevertChanges runs on any other result.
            Dim Controller = New ProductFormController(DB)
            DB.StoreChanges()
            If Controller.ShowDialog(DB.Product.Find(Me.Model.IdProduct)) = DialogResult.OK Then
                DB.CancelChanges()
            Else
                DB.RevertChanges()
            End If
        End Sub

        Private Sub Form_ShowSellRequest(Sender As ItemForm, e As EventArgs)
            ' Uses the same store, then cancel-or-revert sequence for the sale this item belongs
            ' to, looked up by IdSell.
            Dim Controller = New SellFormController(DB)
            DB.StoreChanges()
            If Controller.ShowDialog(DB.Sell.Find(Me.Model.IdSell)) = DialogResult.OK Then
                DB.CancelChanges()
            Else
                DB.RevertChanges()
            End If
        End Sub

        Private Sub Form_ShowShopAukroRequest(Sender As ItemForm, e As EventArgs)
            Common.ShowRelatedForm("sell_item", "shop_aukro_deal", Me.Model, DB)
        End Sub

        ''' <summary>
        ''' Price is the amount currently shown in the form, and IsVatIncluded says how to read it.
        ''' A missing SellItemVat is created, linked and added to the set. For example, switching to
        ''' excluded with 100 at rate 21 gives Base 100, Price 121 and Vat 21. Vat is computed as
        ''' Price minus Base after either branch.
        ''' </summary>
        Private Sub Form_VatInclusionChangeRequest(Sender As ItemForm, e As EventArgs, Price As Decimal, IsVatIncluded As Boolean)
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
        ''' The new rate is stored before recalculating, so both branches use it. For example, an
        ''' included price of 115 with a new rate of 15 gives Base 100 and Vat 15.
        ''' </summary>
        Private Sub Form_VatRateChangeRequest(Sender As ItemForm, e As EventArgs, Price As Decimal, Value As Byte)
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
