' A dialog for setting an item discount either as an amount or as a whole-number percentage of the
' view model's subtotal, keeping both fields and the total in step. Editing either field fires its
' Validated handler, which recomputes the other field and the total, then raises
' DiscountValueChangeRequest with the amount. ViewModel must be set before the form loads.
Namespace Forms.Sell
Friend Class DiscountItemForm
    Implements IForm(Of ViewModels.Sell.DiscountItemViewModel)
    Public Event DiscountValueChangeRequest(Value As Decimal)
    Public Property ViewModel As ViewModels.Sell.DiscountItemViewModel Implements IForm(Of ViewModels.Sell.DiscountItemViewModel).ViewModel
    ''' <summary>
    ''' Returns 0 for a zero subtotal to avoid dividing by zero; otherwise the ratio is converted to
    ''' Integer with rounding, e.g. 15 of 40 gives 37.5, shown as 38.
    ''' </summary>
    Private Function GetPercentageDiscount() As Integer
        If Me.ViewModel.SubTotal <> 0 Then
            Return DiscountTextBox.Value / Me.ViewModel.SubTotal * 100
        Else
            Return 0
        End If
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.ViewModel
            SubTotalTextBox.Value = .SubTotal
            DiscountTextBox.Value = .Discount
        End With
        PercentageDiscountTextBox.Text = GetPercentageDiscount()
        TotalTextBox.Value = Me.ViewModel.SubTotal - DiscountTextBox.Value
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus validates the control being edited, so a typed but unconfirmed value is
        ' applied before the dialog closes.
        Me.ProcessTabKey(False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub PercentageDiscountTextBox_GotFocus(sender As Object, e As EventArgs) Handles PercentageDiscountTextBox.GotFocus
        PercentageDiscountTextBox.SelectAll()
    End Sub

    Private Sub PercentageDiscountTextBox_Validated(sender As Object, e As EventArgs) Handles PercentageDiscountTextBox.Validated
        Dim percent As Integer
        If Integer.TryParse(PercentageDiscountTextBox.Text, percent) Then
            ' Math.Round on a Decimal rounds halves to even, e.g. 15% of 250 is 37.5, giving 38.
            DiscountTextBox.Value = Math.Round((ViewModel.SubTotal * percent) / 100)
        End If
        TotalTextBox.Value = Me.ViewModel.SubTotal - DiscountTextBox.Value
        RaiseEvent DiscountValueChangeRequest(DiscountTextBox.Value)
    End Sub

    Private Sub DiscountTextBox_Validated(sender As Object, e As EventArgs) Handles DiscountTextBox.Validated
        PercentageDiscountTextBox.Text = GetPercentageDiscount()
        TotalTextBox.Value = Me.ViewModel.SubTotal - DiscountTextBox.Value
        RaiseEvent DiscountValueChangeRequest(DiscountTextBox.Value)
    End Sub

End Class
End Namespace
