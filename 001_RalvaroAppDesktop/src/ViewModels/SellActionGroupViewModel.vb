' Names a group and lists the sell rows that belong to it.
Namespace ViewModels
    Friend Class SellActionGroupViewModel

        Public Property SellViewModelCollection As IList(Of SellRowViewModel)
        Public Property Title As String

    End Class
End Namespace
