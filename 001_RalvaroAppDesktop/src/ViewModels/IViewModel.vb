Namespace ViewModels

    ''' <summary>
    ''' Marks a class as a view model that a form shows.
    ''' </summary>
    Public Interface IViewModel
    End Interface

End Namespace
