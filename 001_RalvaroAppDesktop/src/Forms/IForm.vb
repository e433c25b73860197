Namespace Forms

    ''' <summary>
    ''' A window that a form controller fills from one view model and reads the edits back from.
    ''' </summary>
    Friend Interface IForm(Of TViewModel)

        Property ViewModel As TViewModel

    End Interface

End Namespace
