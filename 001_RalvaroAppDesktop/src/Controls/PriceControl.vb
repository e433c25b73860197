' Shows a price with an optional VAT editor and turns user edits into request events rather than
' changing the view model itself. LoadViewModel pushes view-model values into the controls, and
' each later edit is raised upward together with the text box's current price.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Controls
Friend Class PriceControl

    Public Event ValueChangeRequest(Sender As PriceControl, e As EventArgs, Value As Decimal)
    Public Event VatInclusionChangeRequest(Sender As PriceControl, e As EventArgs, Price As Decimal, IsVatIncluded As Boolean)
    Public Event VatRateChangeRequest(Sender As PriceControl, e As EventArgs, Price As Decimal, Value As Byte)

    Public Sub LoadViewModel(ViewModel As PriceViewModel)
        With ViewModel
            PriceTextBox.Value = ViewModel.Value

            ' Without VAT data the VAT editor is hidden and left unloaded.
            VatControl.Visible = .Vat IsNot Nothing
            If .Vat IsNot Nothing Then VatControl.LoadViewModel(ViewModel.Vat)
        End With
    End Sub

    Private Sub PriceTextBox_Validated(sender As Object, e As EventArgs) Handles PriceTextBox.Validated
        ' Fires after the text box loses focus and passes validation, not on every keystroke.
        RaiseEvent ValueChangeRequest(Me, e, PriceTextBox.Value)
    End Sub

    Private Sub VatControl_InclusionChangeRequest(Sender As VatControl, e As EventArgs, IsVatIncluded As Boolean) Handles VatControl.InclusionChangeRequest
        RaiseEvent VatInclusionChangeRequest(Me, e, PriceTextBox.Value, IsVatIncluded)
    End Sub

    Private Sub VatControl_RateChangeRequest(Sender As VatControl, e As EventArgs, Value As Decimal) Handles VatControl.RateChangeRequest
        RaiseEvent VatRateChangeRequest(Me, e, PriceTextBox.Value, Value)
    End Sub
End Class
End Namespace
