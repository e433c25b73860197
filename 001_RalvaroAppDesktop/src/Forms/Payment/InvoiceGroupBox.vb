Imports Ralvaro.App.Desktop.ViewModels.Payment

Namespace Forms.Payment
Public Class InvoiceGroupBox

    Private ViewModel As InvoiceGroupBoxViewModel

    Public Sub LoadView(ByVal ViewModel As InvoiceGroupBoxViewModel)

        Me.ViewModel = ViewModel
        With ViewModel

            NumberLabel.Text = .Number
            TitleLabel.Text = .Title
            NameLabel.Text = .Name
            PriceLabel.Text = $"{ .Price} Kč"
            ' The designer starts this label and its caption hidden, so setting the text alone
            ' does not show them.
            AmountToPayLabel.Text = $"{ .AmountToPay} Kč"

        End With

    End Sub


End Class
End Namespace
