' Enabled flags for the search box's save, save-as and delete buttons.
Namespace ViewModels.Window
    Friend Class SearchButtonViewModel

        Public Property SaveEnabled As Boolean
        Public Property SaveAsEnabled As Boolean
        Public Property DeleteEnabled As Boolean

    End Class
End Namespace
