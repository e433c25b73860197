' Edits a sell item with a unit price and its VAT split, and opens related product, sale and shop
' deal forms on request. The form raises change requests, and these handlers write straight into
' Model and its SellItemVat, keeping Price, Base and Vat consistent. Nested dialogs are bracketed
' by DB.StoreChanges and either CancelChanges or RevertChanges, depending on the result.
Namespace Controllers.Form.Sell
Friend Class ItemWithUnitFormController
    Inherits FormController(Of Ralvaro.Platform.Database.SellItem, ViewModels.Sell.ItemWithUnitViewModel)

    Private Source As SellItemFormController.SourceType

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Public Overloads Function Show(Model As Ralvaro.Platform.Database.SellItem, Source As SellItemFormController.SourceType) As DialogResult
        Me.Source = Source
        Return MyBase.ShowDialog(Model)
    End Function

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Sell.ItemWithUnitViewModel)
        ' NewEntry is true when Id is 0, meaning the item has not been saved yet. Model and DB
        ' must already be set when the form is created.
        Dim Form As Forms.Sell.ItemFormWithUnit = New Forms.Sell.ItemFormWithUnit With {.Database = DB, .DataSource = Model, .NewEntry = Model.Id = 0}
        AddHandler Form.ProductRequest, AddressOf Form_ProductRequest
        AddHandler Form.SellRequest, AddressOf Form_SellRequest
        AddHandler Form.ShopAukroRequest, AddressOf Form_ShopAukroRequest
        AddHandler Form.PriceChangeRequest, AddressOf Form_PriceChangeRequest
        AddHandler Form.VatInclusionChangeRequest, AddressOf Form_VatInclusionChangeRequest
        AddHandler Form.VatRateChangeRequest, AddressOf Form_VatRateChangeRequest
        Return Form
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.SellItem) As ViewModels.Sell.ItemWithUnitViewModel
        ' The price view model comes from the shared ItemFormController helper, so both item forms
        ' present prices the same way.
        Return New ViewModels.Sell.ItemWithUnitViewModel With {.Price = ItemFormController.GetPriceViewModel(Model, DB)}
    End Function

    Private Sub Form_ProductRequest(Sender As Forms.Sell.ItemFormWithUnit, e As EventArgs)
        Dim Form As ProductFormController = New ProductFormController(DB)
        ' The context state is stored before the nested dialog opens. An OK result calls
        ' CancelChanges, and any other result calls RevertChanges. IdProduct.Value throws if the
        ' item has no product.
        DB.StoreChanges()

        If Form.ShowDialog(DB.Product.Find(Me.Model.IdProduct.Value)) = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub

    Private Sub Form_SellRequest(Sender As Forms.Sell.ItemFormWithUnit, e As EventArgs)
        Dim Form As SellFormController = New SellFormController(DB)
        DB.StoreChanges()

        ' This follows the same store and cancel-or-revert pairing as the product request. IdSell
        ' must have a value.
        If Form.ShowDialog(DB.Sell.Find(Me.Model.IdSell.Value)) = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub

    Private Sub Form_ShopAukroRequest(Sender As Forms.Sell.ItemFormWithUnit, e As EventArgs)
        ShowRelatedForm("sell_item", "shop_aukro_deal", Model, DB)
    End Sub

    Private Sub Form_PriceChangeRequest(Sender As Forms.Sell.ItemFormWithUnit, e As EventArgs, Value As Decimal)
        ' When the owner is not a VAT payer, the entered value becomes the price directly and no
        ' VAT record is touched.
        If My.Application.DefinitionRepository.Setting.OwnerIsVatPayer Then
            If Model.SellItemVat Is Nothing Then Model.SellItemVat = DB.SellItemVat.Create : Model.SellItemVat.SellItem = Model
            If Model.SellItemVat.IsIncluded Then
                ' Rate / 100 is a floating division, so a Byte rate is not truncated. Example: an
                ' included value of 121 at rate 21 gives Base 100, Vat 21 and Price 121.
                Model.SellItemVat.Base = If(Model.SellItemVat.Rate <> 0, Value / CDec(1 + Model.SellItemVat.Rate / 100), Value)
                Model.SellItemVat.Vat = Value - Model.SellItemVat.Base
                Model.Price = Value
            Else
                ' When VAT is excluded, the entered value is the base. Example: 100 at rate 21
                ' gives Price 121, Vat 21 and Base 100.
                Model.Price = Value * CDec(1 + Model.SellItemVat.Rate / 100)
                Model.SellItemVat.Vat = Model.Price - Value
                Model.SellItemVat.Base = Value
            End If
        Else
            Model.Price = Value
        End If
    End Sub

    Private Sub Form_VatInclusionChangeRequest(Sender As Forms.Sell.ItemFormWithUnit, e As EventArgs, Price As Decimal, IsVatIncluded As Boolean)
        ' A missing VAT record is created, linked back to the item and added to the DB set before
        ' the inclusion flag is set.
        If Model.SellItemVat Is Nothing Then Model.SellItemVat = DB.SellItemVat.Create : Model.SellItemVat.SellItem = Model : DB.SellItemVat.Add(Model.SellItemVat)
        Model.SellItemVat.IsIncluded = IsVatIncluded

        If IsVatIncluded Then
            Model.Price = Price
            ' The same price is read as gross when VAT is included and as net otherwise. Example:
            ' 110 at rate 10 gives Base 100 or Price 121.
            Model.SellItemVat.Base = If(Model.SellItemVat.Rate <> 0, Price / CDec(1 + Model.SellItemVat.Rate / 100), Price)
        Else
            Model.SellItemVat.Base = Price
            Model.Price = Price * CDec(1 + Model.SellItemVat.Rate / 100)
        End If

        ' Vat is always taken as the difference after either branch, so Price equals Base plus
        ' Vat.
        Model.SellItemVat.Vat = Model.Price - Model.SellItemVat.Base
    End Sub

    Private Sub Form_VatRateChangeRequest(Sender As Forms.Sell.ItemFormWithUnit, e As EventArgs, Price As Decimal, Value As Byte)
        If Model.SellItemVat Is Nothing Then Model.SellItemVat = DB.SellItemVat.Create : Model.SellItemVat.SellItem = Model
        Model.SellItemVat.Rate = Value
        ' The new rate is applied before the split. Example: an included price of 110 changed to
        ' rate 10 gives Base 100 and Vat 10.
        If Model.SellItemVat.IsIncluded Then
            Model.Price = Price
            Model.SellItemVat.Base = If(Model.SellItemVat.Rate <> 0, Price / CDec(1 + Model.SellItemVat.Rate / 100), Price)
        Else
            Model.SellItemVat.Base = Price
            Model.Price = Price * CDec(1 + Model.SellItemVat.Rate / 100)
        End If

        Model.SellItemVat.Vat = Model.Price - Model.SellItemVat.Base
    End Sub
End Class
End Namespace
