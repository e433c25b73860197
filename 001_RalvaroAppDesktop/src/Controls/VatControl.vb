' Edits whether a price includes VAT and which VAT rate applies, reporting each choice as a
' request event.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Controls
Friend Class VatControl

    Public Event InclusionChangeRequest(Sender As VatControl, e As EventArgs, IsVatIncluded As Boolean)
    Public Event RateChangeRequest(Sender As VatControl, e As EventArgs, Value As Byte)

    Public Sub LoadViewModel(ViewModel As VatViewModel)
        With ViewModel
            ' Index 1 stands for VAT included and 0 for excluded; the inclusion handler reads the
            ' index the same way.
            InclusionComboBox.SelectedIndex = If(.IsIncluded, 1, 0)

            RateComboBox.DataSource = .RateCollection
            RateComboBox.SelectedValue = .SelectedRate
        End With

    End Sub

    Private Sub InclusionComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles InclusionComboBox.SelectedValueChanged
        RaiseEvent InclusionChangeRequest(Me, e, InclusionComboBox.SelectedIndex = 1)
    End Sub

    Private Sub RateComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles RateComboBox.SelectedValueChanged
        RaiseEvent RateChangeRequest(Me, e, RateComboBox.SelectedValue)

        ' Inclusion is only selectable for a positive rate, so a rate of 0 or no selection
        ' disables it.
        InclusionComboBox.Enabled = (RateComboBox.SelectedValue IsNot Nothing AndAlso DirectCast(RateComboBox.SelectedValue, Byte) > 0)
    End Sub
End Class
End Namespace
