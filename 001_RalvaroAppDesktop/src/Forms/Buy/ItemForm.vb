Imports Ralvaro.App.Desktop.ViewModels.Buy

Namespace Forms.Buy
''' <summary>
''' A purchased item's own fields. They are written back into the view model on OK, and the
''' toolbar opens the item's purchase, product or parameters.
''' </summary>
Partial Friend Class ItemForm
    Implements IForm(Of ItemViewModel)

    Public Event ShowBuyRequest(Sender As ItemForm, e As EventArgs)
    Public Event ShowParameterRequest(Sender As ItemForm, e As EventArgs)
    Public Event ShowProductRequest(Sender As ItemForm, e As EventArgs)

    Public Property ViewModel As ItemViewModel Implements IForm(Of ItemViewModel).ViewModel

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With ViewModel
            TitleTextBox.Text = .Title
            CodeTextBox.Text = .Code
            QuantityTextBox.Text = .Quantity.ToString()
            PriceTextBox.Value = .Price
            DatePicker.Value = .Date

            BuyButton.Visible = .BuyEnabled
            ParameterButton.Visible = .ParameterEnabled
            ProductButton.Visible = .ProductEnabled
        End With
    End Sub

    ''' <summary>
    ''' A quantity that is not a whole number keeps the previous one.
    ''' </summary>
    Private Sub SaveView()
        With ViewModel
            .Title = TitleTextBox.Text
            .Code = CodeTextBox.Text
            Integer.TryParse(QuantityTextBox.Text, .Quantity)
            .Price = PriceTextBox.Value
            .Date = DatePicker.Value
        End With
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : tsbOK.PerformClick()
            Case Keys.Escape : tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving the focus lets the price box parse what is being typed.
        ProcessTabKey(False)
        SaveView()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BuyButton_Click(sender As Object, e As EventArgs) Handles BuyButton.Click
        RaiseEvent ShowBuyRequest(Me, e)
    End Sub

    Private Sub ParameterButton_Click(sender As Object, e As EventArgs) Handles ParameterButton.Click
        RaiseEvent ShowParameterRequest(Me, e)
    End Sub

    Private Sub ProductButton_Click(sender As Object, e As EventArgs) Handles ProductButton.Click
        RaiseEvent ShowProductRequest(Me, e)
    End Sub

End Class
End Namespace
