' Edits the quantity of one product inside an assembly: the form shows the product's title and
' current quantity, and each quantity change from the form is written straight into the bound
' AssemblyProduct.
Namespace Controllers.Form
Friend Class AssemblyProductFormController
    Inherits FormController(Of Ralvaro.Platform.Database.AssemblyProduct, ViewModels.Assembly.ProductViewModel)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub


    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Assembly.ProductViewModel)
        Dim Form As New Forms.AssemblyProductForm
        AddHandler Form.QuantityChanged, AddressOf Form_QuantityChanged
        Return Form
    End Function

    ''' <summary>
    ''' DecimalEnabled comes from a global setting, not from the model, so whether fractional
    ''' quantities are allowed is the same for every assembly product.
    ''' </summary>
    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.AssemblyProduct) As ViewModels.Assembly.ProductViewModel
        Return New ViewModels.Assembly.ProductViewModel With {
            .Title = Model.Product.GetTitle,
            .Quantity = Model.Quantity,
            .DecimalEnabled = My.Application.DefinitionRepository.Setting.AssemblyQuantityDecimalEnabled}
    End Function

    Private Sub Form_QuantityChanged(Sender As Forms.AssemblyProductForm, Value As Decimal)
        Model.Quantity = Value
    End Sub
End Class
End Namespace
