' Pairs a bindable list of purchase item rows with the currently selected row.
Namespace ViewModels
    Public Class BuyViewModel

        Public Property ItemCollection As System.ComponentModel.BindingList(Of Buy.ItemRowViewModel)
        Public Property SelectedItem As Buy.ItemRowViewModel

    End Class
End Namespace
