' A read-only dialog that shows a configuration view model's stock, to-order and ordered
' quantities plus its parameter list. ViewModel must be set before the form loads, because Me_Load
' reads it directly. Back and Escape both close the dialog with OK. The History button only raises
' HistoryRequest, leaving it to the owner to decide what happens.
Namespace Forms.Product
    Friend Class ConfigurationForm
        Implements IForm(Of ViewModels.Product.ConfigurationViewModel)

        Public Event HistoryRequest()

        '=============================================================================='
        Public Property ViewModel As ViewModels.Product.ConfigurationViewModel Implements IForm(Of ViewModels.Product.ConfigurationViewModel).ViewModel

        '=============================================================================='
        Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
            ' Setting DialogResult on a modal form closes it and returns OK to the caller.
            DialogResult = DialogResult.OK
        End Sub

        '=============================================================================='
        Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

            Select Case e.KeyCode
                Case Keys.Escape
                    ' Escape goes through the Back button so both ways of closing share one path.
                    BackButton.PerformClick()
            End Select
        End Sub

        '=============================================================================='
        Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            With New RalvaroContext
                ViewModel = ViewModel

                With ViewModel
                    ' Quantities are shown in pieces with a "ks" suffix, so 5 becomes "5 ks".
                    QuantityStockLabel.Text = $"{ .QuantityStock } ks"
                    QuantityToOrderLabel.Text = $"{ .QuantityToOrder } ks"
                    QuantityOrderedLabel.Text = $"{ .QuantityOrdered } ks"

                    For Each Param In .ParameterList
                        ' Each key/value pair becomes one row with two columns, key first and
                        ' value second.
                        ParameterListView.Items.Add(New ListViewItem({Param.Key, Param.Value}))
                    Next Param

                End With

            End With
        End Sub

        '=============================================================================='
        Private Sub HistoryButton_Click(sender As Object, e As EventArgs) Handles HistoryButton.Click
            RaiseEvent HistoryRequest()
        End Sub
    End Class
End Namespace
