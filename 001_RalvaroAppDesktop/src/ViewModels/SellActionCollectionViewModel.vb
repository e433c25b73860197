' Feeds a list view of order actions with groups and items, plus a caption and run-button
' visibility.
Namespace ViewModels
    Friend Class SellActionCollectionViewModel

        ''' <summary>
        ''' Defaults: the run button is visible and the caption is set.
        ''' </summary>
        Public Sub New()
            Me.RunButtonVisible = True
            Me.Text = "Automatizace objednávek"
        End Sub

        Public Property GroupCollection As IEnumerable(Of ListViewGroup)
        Public Property ItemCollection As IEnumerable(Of ListViewItem)
        Public Property RunButtonVisible As Boolean
        Public Property Text As String

    End Class
End Namespace
