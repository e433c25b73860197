' A selectable source entry: a display title and whether it is checked.
Namespace ViewModels.Synchronization
    Public Class SourceItemViewModel

        Public Property Title As String
        Public Property [Checked] As Boolean

    End Class
End Namespace
