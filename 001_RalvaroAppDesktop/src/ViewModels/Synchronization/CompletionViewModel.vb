' Holds only a flag for whether the overview button is enabled.
Namespace ViewModels.Synchronization
Friend Class CompletionViewModel
    Public Sub New()
        MyBase.New()
    End Sub

    Public Property OverviewButtonEnabled As Boolean
End Class
End Namespace
