' Search panel state: its pin direction and the saved favorites with the selected one.
Namespace ViewModels.Window
    Friend Class SearchPanelViewModel

        Public Property PinDirection As PinDirection
        Public Property FavoriteCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property SelectedFavorite As ComboBoxItemViewModel

    End Class
End Namespace
