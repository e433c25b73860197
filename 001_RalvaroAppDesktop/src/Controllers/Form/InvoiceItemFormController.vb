' Edits a single invoice line and keeps its net base, VAT amount and gross price consistent as the
' user changes them. CreateForm wires the form's change events to handlers that write straight
' into Model, the entity held by the base controller. GetViewModel picks which price to display.
' For a VAT-paying owner it also supplies the inclusion flag, the rate and the rate list from the
' Vat table. The price handlers share one rule: with VAT included, the entered figure is the gross
' Price and the base is derived from it. Otherwise the figure is the base, and Price is derived by
' adding the rate.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Friend Class InvoiceItemFormController
        Inherits FormController(Of InvoiceItem, InvoiceItemViewModel)

        Public Sub New(ByVal DB As Context)
            MyBase.New(DB)
        End Sub
        ''' <summary>
        ''' The price-related events carry the typed figure, so the handlers can recompute base and
        ''' VAT from it instead of reading the current Model values.
        ''' </summary>
        Protected Overrides Function CreateForm() As IForm(Of InvoiceItemViewModel)
            Dim Form = New InvoiceItemForm()
            AddHandler Form.TitleChanged, AddressOf Me.Form_TitleChanged
            AddHandler Form.QuantityChanged, AddressOf Me.Form_QuantityChanged
            AddHandler Form.ValueChangeRequest, AddressOf Me.Form_PriceChangeRequest
            AddHandler Form.VatInclusionChangeRequest, AddressOf Me.Form_VatInclusionChangeRequest
            AddHandler Form.VatRateChangeRequest, AddressOf Me.Form_VatRateChangeRequest
            Return Form
        End Function

        Protected Overrides Function GetViewModel(ByVal Model As InvoiceItem) As InvoiceItemViewModel
            Return New InvoiceItemViewModel With {
                    .Title = Model.Title,
                    .Price = GetPriceViewModel(Model),
                    .Quantity = Model.Quantity
                }
        End Function

        Private Function GetPriceViewModel(ByVal Model As InvoiceItem) As PriceViewModel
            Dim Setting = My.Application.DefinitionRepository.Setting
            ' Shows the net base only when the owner pays VAT and the item's VAT is excluded;
            ' otherwise it shows the gross Price, matching the figure the user enters in each
            ' mode.
            Dim Result = New PriceViewModel With {
                    .Value = If(Setting.OwnerIsVatPayer AndAlso Model.InvoiceItemVat IsNot Nothing AndAlso Not Model.InvoiceItemVat.IsIncluded, Model.InvoiceItemVat.Base, Model.Price)
                }
            ' Without VAT payment, Vat stays Nothing. With it, an item that has no VAT record
            ' falls back to the default inclusion and rate from settings. Each rate becomes a
            ' key/label pair, for example 21 shown as "21 %".
            If Setting.OwnerIsVatPayer Then
                Result.Vat = New VatViewModel() With {
                        .IsIncluded = If(Model.InvoiceItemVat IsNot Nothing, Model.InvoiceItemVat.IsIncluded, Setting.SellItemVatIncluded),
                        .SelectedRate = If(Model.InvoiceItemVat IsNot Nothing, Model.InvoiceItemVat.Rate, Setting.SellItemVatRate),
                        .RateCollection = DB.Vat.ToList().Select(Function(x) New KeyValueViewModel(Of Byte, String) With {
                                                                     .Key = x.Value,
                                                                     .Value = $"{x.Value} %"
                                                                  }).ToList()
                    }
            End If
            Return Result
        End Function

        Private Sub Form_TitleChanged(ByVal Sender As InvoiceItemForm, ByVal Value As String)
            Model.Title = Value
        End Sub

        Private Sub Form_QuantityChanged(ByVal Sender As InvoiceItemForm, ByVal Value As Short)
            Model.Quantity = Value
        End Sub

        Private Sub Form_PriceChangeRequest(ByVal Sender As InvoiceItemForm, ByVal e As EventArgs, ByVal Value As Decimal)
            If DB.Setting.First().OwnerIsVatPayer Then
                ' A VAT record is created on demand and linked back to the item before any split
                ' is computed.
                If Model.InvoiceItemVat Is Nothing Then
                    Model.InvoiceItemVat = DB.InvoiceItemVat.Create()
                    Model.InvoiceItemVat.InvoiceItem = Model
                End If

                ' Worked example at rate 21: included, 121 gives Base 121/1.21 = 100 and Vat 21
                ' with Price 121; excluded, 100 gives Price 121, Vat 21 and Base 100. A zero rate
                ' leaves Base equal to the entered value.
                If Model.InvoiceItemVat.IsIncluded Then
                    Model.InvoiceItemVat.Base = If(Model.InvoiceItemVat.Rate <> 0, Value / Convert.ToDecimal(1 + (Model.InvoiceItemVat.Rate / 100)), Value)
                    Model.InvoiceItemVat.Vat = Value - Model.InvoiceItemVat.Base
                    Model.Price = Value
                Else
                    Model.Price = Value * Convert.ToDecimal(1 + (Model.InvoiceItemVat.Rate / 100))
                    Model.InvoiceItemVat.Vat = Model.Price - Value
                    Model.InvoiceItemVat.Base = Value
                End If
            Else
                ' Without VAT payment, the figure is stored as the price and any existing VAT
                ' record is left untouched.
                Model.Price = Value
            End If
        End Sub

        ''' <summary>
        ''' Reinterprets the displayed figure under the new flag. Switching to included treats it as
        ''' gross, and switching to excluded treats it as the base, so the number on screen stays
        ''' put while Price or Base moves.
        ''' </summary>
        Private Sub Form_VatInclusionChangeRequest(ByVal Sender As InvoiceItemForm, ByVal e As EventArgs, ByVal Price As Decimal, ByVal IsVatIncluded As Boolean)
            If Model.InvoiceItemVat Is Nothing Then
                Model.InvoiceItemVat = DB.InvoiceItemVat.Create()
                Model.InvoiceItemVat.InvoiceItem = Model
                ' Within these handlers, only this one registers a newly created VAT record with
                ' DB.InvoiceItemVat.
                DB.InvoiceItemVat.Add(Model.InvoiceItemVat)
            End If

            Model.InvoiceItemVat.IsIncluded = IsVatIncluded
            If IsVatIncluded Then
                Model.Price = Price
                Model.InvoiceItemVat.Base = If(Model.InvoiceItemVat.Rate <> 0, Price / Convert.ToDecimal(1 + (Model.InvoiceItemVat.Rate / 100)), Price)
            Else
                Model.InvoiceItemVat.Base = Price
                Model.Price = Price * Convert.ToDecimal(1 + (Model.InvoiceItemVat.Rate / 100))
            End If
            ' Vat is the difference between gross Price and Base, whichever of the two was
            ' derived.
            Model.InvoiceItemVat.Vat = Model.Price - Model.InvoiceItemVat.Base
        End Sub

        ''' <summary>
        ''' Same recomputation as the inclusion handler but with the new rate. For example, an
        ''' excluded figure of 100 moving from rate 21 to 10 gives Price 110 and Vat 10.
        ''' </summary>
        Private Sub Form_VatRateChangeRequest(ByVal Sender As InvoiceItemForm, ByVal e As EventArgs, ByVal Price As Decimal, ByVal Value As Byte)
            If Model.InvoiceItemVat Is Nothing Then
                Model.InvoiceItemVat = DB.InvoiceItemVat.Create()
                Model.InvoiceItemVat.InvoiceItem = Model
            End If

            ' The rate is stored before the split, so the new percentage drives Base and Price.
            Model.InvoiceItemVat.Rate = Value
            If Model.InvoiceItemVat.IsIncluded Then
                Model.Price = Price
                Model.InvoiceItemVat.Base = If(Model.InvoiceItemVat.Rate <> 0, Price / Convert.ToDecimal(1 + (Model.InvoiceItemVat.Rate / 100)), Price)
            Else
                Model.InvoiceItemVat.Base = Price
                Model.Price = Price * Convert.ToDecimal(1 + (Model.InvoiceItemVat.Rate / 100))
            End If
            Model.InvoiceItemVat.Vat = Model.Price - Model.InvoiceItemVat.Base
        End Sub
    End Class
End Namespace
