' Edits a purchase item's plain fields (title, code, price, date, quantity) and offers links that
' open the owning buy, its product and its parameters in nested dialogs. The caller passes the
' side the dialog was opened from through Show, and GetViewModel uses it to disable the link back
' to that side. Nested buy and product dialogs run between a StoreChanges call and one of
' CancelChanges or RevertChanges on the shared context, chosen by the nested dialog's result.
Imports Ralvaro.App.Desktop.Controllers.Form.Buy
Imports Ralvaro.Platform.Database.Extensions
Imports WinFormToolkit

Namespace Controllers.Form.Buy
Friend Class ItemFormController
    Inherits FormController(Of Ralvaro.Platform.Database.BuyItem, ViewModels.Buy.ItemViewModel)

    Private ReadOnly ParameterController As New Controllers.Buy.ParameterController(DB)
    Private ReadOnly Mapper As New ViewModelMapper(Of Ralvaro.Platform.Database.BuyItemConfiguration, ViewModels.Buy.ItemConfigurationRowViewModel)
    Private Source As BuyItemFormController.SourceType

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' Source must be set before ShowDialog, because GetViewModel reads it while building the
    ''' form's view model.
    ''' </summary>
    Public Overloads Function Show(Model As Ralvaro.Platform.Database.BuyItem, Source As BuyItemFormController.SourceType) As DialogResult
        Me.Source = Source
        Return MyBase.ShowDialog(Model)
    End Function

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Buy.ItemViewModel)
        Dim NewForm As New App.Desktop.Forms.Buy.ItemForm
        AddHandler NewForm.ShowBuyRequest, AddressOf Form_ShowBuyRequest
        AddHandler NewForm.ShowParameterRequest, AddressOf Form_ShowParameterRequest
        AddHandler NewForm.ShowProductRequest, AddressOf Form_ShowProductRequest
        Return NewForm
    End Function

    ''' <summary>
    ''' A link is enabled only when the related entity exists and Source is not that same side; for
    ''' example, Source = Buy gives BuyEnabled False even when Model.Buy is set.
    ''' </summary>
    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.BuyItem) As ViewModels.Buy.ItemViewModel
        Return New ViewModels.Buy.ItemViewModel With {
            .Title = Model.Title,
            .Code = Model.Code,
            .Price = Model.Price,
            .Date = Model.Date,
            .Quantity = Model.QuantityWithoutUnit,
            .BuyEnabled = (Model.Buy IsNot Nothing AndAlso Source <> BuyItemFormController.SourceType.Buy),
            .ParameterEnabled = False,
            .ProductEnabled = (Model.Product IsNot Nothing AndAlso Source <> BuyItemFormController.SourceType.Product)}
    End Function

    ''' <summary>
    ''' Copies the form's values onto the entity in one pass when saving; the Buy and Product links
    ''' are not touched here.
    ''' </summary>
    Protected Overrides Sub SaveViewModel(ViewModel As App.Desktop.ViewModels.Buy.ItemViewModel, Model As Ralvaro.Platform.Database.BuyItem)
        With ViewModel
            Model.Title = .Title
            Model.Code = .Code
            Model.Price = .Price
            Model.Date = .Date
            Model.QuantityWithoutUnit = .Quantity
        End With
    End Sub

    Private Sub Form_ShowParameterRequest(Sender As Forms.Buy.ItemForm, e As EventArgs)
        ParameterController.Edit(Model)
    End Sub

    Private Sub Form_ShowProductRequest(Sender As Forms.Buy.ItemForm, e As EventArgs)
        Dim Controller As New ProductFormController(DB)
        ' OK is followed by CancelChanges and any other result by RevertChanges, so each
        ' StoreChanges is closed by exactly one of the two calls.
        DB.StoreChanges()
        If Controller.ShowDialog(DB.Product.Find(Model.IdProduct)) = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub

    Private Sub Form_ShowBuyRequest(Sender As Forms.Buy.ItemForm, e As System.EventArgs)
        Dim Controller As New BuyFormController(DB)
        DB.StoreChanges()
        ' IdBuy is nullable; this link is enabled in GetViewModel only when Model.Buy is set.
        If Controller.ShowDialog(DB.Buy.Find(Model.IdBuy.Value)) = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub

    Private Sub Form_ShowShopAukroRequest(Sender As Forms.Buy.ItemForm, e As EventArgs)
        Common.ShowRelatedForm("buy_item", "shop_aukro_deal", Model, DB)
    End Sub
End Class
End Namespace
