' Edits a discount line of a sale in a dialog. The discount is stored as a negative Price on the
' sell item, and the form works with the positive amount. Show rejects any item that is not of the
' Discount type before the dialog opens.
Namespace Controllers.Form.Sell
Friend Class DiscountItemFormController
    Inherits FormController(Of Ralvaro.Platform.Database.SellItem, ViewModels.Sell.DiscountItemViewModel)

    Private ReadOnly AssemblyItemConfigurationController As AssemblyItemConfigurationFormController
    Private ReadOnly ParameterController As Controllers.Order.ParameterController
    Private Source As SellItemFormController.SourceType

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
        AssemblyItemConfigurationController = New AssemblyItemConfigurationFormController(DB)
        ParameterController = New Controllers.Order.ParameterController(DB)
    End Sub


    ''' <summary>
    ''' Source is stored before the type check, so it is already overwritten when an
    ''' ArgumentException is thrown for a non-discount item.
    ''' </summary>
    Public Overloads Function Show(Model As Ralvaro.Platform.Database.SellItem, Source As SellItemFormController.SourceType) As DialogResult
        Me.Source = Source
        If Model.Type <> Ralvaro.Model.SellItemType.Discount Then Throw New ArgumentException("SellItem.Type is not Discount")
        Return MyBase.ShowDialog(Model)
    End Function


    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Sell.DiscountItemViewModel)
        Dim Form As Forms.Sell.DiscountItemForm = New Forms.Sell.DiscountItemForm
        AddHandler Form.DiscountValueChangeRequest, AddressOf Form_DiscountValueChangeRequest
        Return Form
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.SellItem) As ViewModels.Sell.DiscountItemViewModel
        ' Sell.Price already contains this item's negative price, so subtracting it gives the
        ' total before the discount. Example: Sell.Price 900 and Price -100 give SubTotal 1000 and
        ' Discount 100.
        Return New ViewModels.Sell.DiscountItemViewModel With {.SubTotal = Model.Sell.Price - Model.Price, .Discount = -Model.Price}
    End Function

    Private Sub Form_DiscountValueChangeRequest(Value As Decimal)
        ' The form sends a positive amount, and it is negated so the item keeps pulling the sale
        ' total down.
        Me.Model.Price = -Value
    End Sub

End Class

End Namespace
