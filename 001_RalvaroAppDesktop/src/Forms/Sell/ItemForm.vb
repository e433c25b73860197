' Dialog form that shows an ItemViewModel's title, quantity, date and price and reports user edits
' as change-request events, without writing to the view model itself. Load copies the values and
' the enabled or visible flags from ViewModel, so ViewModel must be set before the form loads.
' Text boxes report edits when they are validated, the date picker on each value change, and
' PriceControl's requests are re-raised with the form as sender. Enter and Escape go through the
' OK and Cancel toolbar buttons, which set DialogResult.
Imports Ralvaro.App.Desktop.ViewModels.Sell

Namespace Forms.Sell
Partial Friend Class ItemForm
    Implements IForm(Of ItemViewModel)

    ' Rozhraní

    Public Event DateChangeRequest(Value As Date)
    Public Event PriceChangeRequest(Value As Decimal)
    Public Event QuantityChangeRequest(Value As Integer)
    Public Event ShowParameterRequest(sender As ItemForm, e As System.EventArgs)
    Public Event ShowProductRequest(sender As ItemForm, e As System.EventArgs)
    Public Event ShowSellRequest(sender As ItemForm, e As System.EventArgs)
    Public Event ShowShopAukroRequest(sender As ItemForm, e As System.EventArgs)
    Public Event TitleChangeRequest(Value As String)
    Public Event VatInclusionChangeRequest(sender As ItemForm, e As System.EventArgs, Price As Decimal, IsVatIncluded As Boolean)
    Public Event VatRateChangeRequest(sender As ItemForm, e As System.EventArgs, Price As Decimal, Value As Byte)

    ' Vlastnosti

    Public Property ViewModel As ItemViewModel Implements IForm(Of ItemViewModel).ViewModel

    ' Události

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter goes through tsbOK's click handler rather than setting DialogResult directly, so
        ' the focus move that validates the current field still runs.
        Select Case e.KeyCode
            Case Keys.Enter : tsbOK.PerformClick()
            Case Keys.Escape : tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With ViewModel
            TitleTextBox.Text = .Title
            QuantityTextBox.Text = .Quantity
            ' Assigning a value that differs from the picker's current one raises ValueChanged, so
            ' DateChangeRequest can fire during load before any user edit.
            DatePicker.Value = .Date

            ' These flags only hide or disable controls; the events behind them stay wired.
            ParameterButton.Visible = .ParameterEnabled
            ProductButton.Visible = .ProductEnabled
            QuantityTextBox.Enabled = .QuantityEnabled
            SellButton.Visible = .SellEnabled
            ShopAukroButton.Visible = .ShopAukroEnabled
            TitleTextBox.Enabled = .TitleEnabled
        End With

        ' The price sub-view is loaded by PriceControl itself from its own part of the view model.
        PriceControl.LoadViewModel(ViewModel.Price)
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As System.EventArgs) Handles tsbOK.Click
        ' Následující volání vynutí změnu ohniskového prvku, na kterém tím dojde k potvrzení validací případné editované hodnoty.
        ProcessTabKey(False)

        ' On a form shown with ShowDialog, setting DialogResult closes it.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As System.EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub ParameterButton_Click(sender As System.Object, e As System.EventArgs) Handles ParameterButton.Click
        RaiseEvent ShowParameterRequest(Me, e)
    End Sub

    Private Sub ProductButton_Click(sender As System.Object, e As System.EventArgs) Handles ProductButton.Click
        RaiseEvent ShowProductRequest(Me, e)
    End Sub

    Private Sub SellButton_Click(sender As System.Object, e As System.EventArgs) Handles SellButton.Click
        RaiseEvent ShowSellRequest(Me, e)
    End Sub

    Private Sub ShopAukroButton_Click(sender As System.Object, e As System.EventArgs) Handles ShopAukroButton.Click
        RaiseEvent ShowShopAukroRequest(Me, e)
    End Sub

    Private Sub TextBox_GotFocus(sender As System.Object, e As System.EventArgs) Handles TitleTextBox.GotFocus, QuantityTextBox.GotFocus
        ' sender is always TitleTextBox or QuantityTextBox here, so the late-bound SelectAll
        ' resolves on a text box.
        sender.SelectAll()
    End Sub

    Private Sub TitleTextBox_Validated(sender As Object, e As System.EventArgs) Handles TitleTextBox.Validated
        ' Raised on every validation, even when the text is unchanged.
        RaiseEvent TitleChangeRequest(TitleTextBox.Text)
    End Sub

    Private Sub QuantityTextBox_Validated(sender As Object, e As System.EventArgs) Handles QuantityTextBox.Validated
        Dim Value As Integer
        ' Text that does not parse, such as "abc" or "3000000000", raises nothing and stays shown
        ' in the box.
        If Integer.TryParse(QuantityTextBox.Text, Value) Then
            RaiseEvent QuantityChangeRequest(Value)
        End If
    End Sub

    Private Sub DatePicker_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DatePicker.ValueChanged
        RaiseEvent DateChangeRequest(DatePicker.Value)
    End Sub

    ''' <summary>
    ''' Only the value is passed on; the sender and event args are dropped.
    ''' </summary>
    Private Sub PriceControl_ValueChangeRequest(Sender As Controls.PriceControl, e As System.EventArgs, Value As Decimal) Handles PriceControl.ValueChangeRequest
        RaiseEvent PriceChangeRequest(Value)
    End Sub

    Private Sub PriceControl_VatInclusionChangeRequest(Sender As Controls.PriceControl, e As System.EventArgs, Price As Decimal, IsVatIncluded As Boolean) Handles PriceControl.VatInclusionChangeRequest
        ' Me replaces PriceControl as sender so listeners see the form, while Price carries the
        ' amount the VAT change applies to.
        RaiseEvent VatInclusionChangeRequest(Me, e, Price, IsVatIncluded)
    End Sub

    Private Sub PriceControl_VatRateChangeRequest(Sender As Controls.PriceControl, e As System.EventArgs, Price As Decimal, Value As Byte) Handles PriceControl.VatRateChangeRequest
        RaiseEvent VatRateChangeRequest(Me, e, Price, Value)
    End Sub

End Class
End Namespace
