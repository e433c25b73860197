' Pagination bar state: the current page number plus an enabled flag for each of the four
' navigation buttons.
Namespace ViewModels.Window
    Friend Class PaginationViewModel

        Public Property FirstButtonEnabled As Boolean
        Public Property PreviousButtonEnabled As Boolean
        Public Property PageNumber As Integer
        Public Property NextButtonEnabled As Boolean
        Public Property LastButtonEnabled As Boolean

    End Class
End Namespace
