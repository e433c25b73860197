' Search box state: saved favorites and the chosen one, the typed expression, the button flags
' from SearchButtonViewModel and the pin direction.
Namespace ViewModels.Window
    Class SearchBoxViewModel

        Public Property FavoriteCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property SelectedFavorite As ComboBoxItemViewModel
        Public Property SearchExpression As String
        Public Property SearchButton As SearchButtonViewModel
        Public Property TypeEnabled As Boolean
        Public Property PinDirection As PinDirection

    End Class
End Namespace
