Imports Ralvaro.App.Desktop.ViewModels.Integration

Namespace Forms.Integration
''' <summary>
''' The outcome of a Czech Post submission, a row per parcel.
''' </summary>
Friend Class IntegrationCzechPostResultForm
    Implements IForm(Of CzechPostResultViewModel)

    ''' <summary>
    ''' Must be set before the form loads, because Me_Load reads it without a Nothing check.
    ''' </summary>
    Public Property ViewModel As CzechPostResultViewModel Implements IForm(Of CzechPostResultViewModel).ViewModel

    ''' <summary>
    ''' Each entry in Columns becomes both the name and the header of a grid column. Each row's
    ''' values then fill those columns in order, so rows must match the column order.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        StatusLabel.Text = If(ViewModel.Success, "Zásilky byly podány České poště.", "Česká pošta podání odmítla.")
        For Each Column In ViewModel.Columns
            ResultGridView.Columns.Add(Column, Column)
        Next
        For Each Row In ViewModel.Rows
            ResultGridView.Rows.Add(Row)
        Next
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
