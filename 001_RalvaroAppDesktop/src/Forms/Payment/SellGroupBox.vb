' Copies a SellGroupBoxViewModel's values into this box's labels and stores the model in the
' ViewModel field; the labels stay unfilled until LoadView is called.
Imports Ralvaro.App.Desktop.ViewModels.Payment

Namespace Forms.Payment
Public Class SellGroupBox

    Dim ViewModel As SellGroupBoxViewModel

    Public Sub LoadView(ViewModel As SellGroupBoxViewModel)
        Me.ViewModel = ViewModel
        With ViewModel

            IdLabel.Text = .Id.ToString

            TitleLabel.Text = .Title

            NameLabel.Text = .Name

            LoginLabel.Text = .Login

            VariabLabel.Text = .Variab

            ' Price gets a "Kč" suffix, so a Price of 120 displays as "120 Kč".
            PriceLabel.Text = String.Format("{0} Kč", .Price)

        End With
    End Sub

End Class
End Namespace
