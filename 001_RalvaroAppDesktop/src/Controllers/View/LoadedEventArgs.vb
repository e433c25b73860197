' Plain event argument holders: both carry a pagination view model, and the loaded variant adds a
' title and a toolbar.
Namespace Controllers.View
Class ReloadedEventArgs
    Public Property Pagination As ViewModels.Window.PaginationViewModel
End Class

Class LoadedEventArgs

    Public Property Title As String
    Public Property ToolBar As ToolStrip
    Public Property Pagination As ViewModels.Window.PaginationViewModel
End Class
End Namespace
