' Search criteria for Aukro items: option collections feed the account and status combo boxes and
' a category tree, and the chosen account and status, an optional id and a title hold the user's
' input.
Namespace ViewModels.Window.Search
    Friend Class IntegrationAukroItemSearchViewModel

        Public Property AccountCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property CategoryCollection As IEnumerable(Of TreeNodeViewModel)
        Public Property StatusCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property SelectedAccount As ComboBoxItemViewModel
        Public Property SelectedStatus As ComboBoxItemViewModel
        ''' <summary>
        ''' Nullable, so Nothing means no id is set.
        ''' </summary>
        Public Property Id As Long?
        Public Property Title As String

    End Class
End Namespace
