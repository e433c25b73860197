' Search criteria for Aukro offers: account options and a category tree, plus the chosen account,
' an optional id and a title.
Namespace ViewModels.Window.Search
    Friend Class IntegrationAukroOfferSearchViewModel

        Public Property AccountCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property CategoryCollection As IEnumerable(Of TreeNodeViewModel)
        Public Property SelectedAccount As ComboBoxItemViewModel
        Public Property Id As Long?
        Public Property Title As String

    End Class
End Namespace
