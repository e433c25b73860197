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
            ' The designer starts this label and its caption hidden; a loaded invoice shows them.
            AmountToPayLabel.Text = $"{ .AmountToPay} Kč"
            AmountToPayLabel.Visible = True
            Label18.Visible = True

        End With

    End Sub


End Class
End Namespace
