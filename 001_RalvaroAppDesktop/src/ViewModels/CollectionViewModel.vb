' Generic holder for a list screen: caption, view name, toolbar, untyped row list and the selected
' row.
Namespace ViewModels
    Friend Class CollectionViewModel(Of TViewModel)

        Public Property Text As String
        Public Property ViewName As String
        Public Property ToolBar As ToolStrip
        Public Property RowCollection As IList
        Public Property SelectedRow As IViewModel

    End Class
End Namespace
