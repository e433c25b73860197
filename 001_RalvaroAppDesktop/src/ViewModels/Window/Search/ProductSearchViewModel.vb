' Search criteria for products, using the Category type from Ralvaro.Platform.Database for its
' category choices.
Imports Ralvaro.Platform.Database

Namespace ViewModels.Window.Search
    Friend Class ProductSearchViewModel

        Public Property CategoryCollection As IEnumerable(Of Category)
        ''' <summary>
        ''' SelectedCategory is a collection, so several categories can be chosen at once.
        ''' </summary>
        Public Property SelectedCategory As IEnumerable(Of Category)
        Public Property Id As Integer?
        Public Property Title As String
        Public Property SKU As String
        Public Property Archived As Boolean
        Public Property Place As String
        Public Property IntegrationAukroItem As Long?

    End Class
End Namespace
