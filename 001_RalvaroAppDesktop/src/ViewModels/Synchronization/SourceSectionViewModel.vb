' Groups selectable source entries under one section title.
Namespace ViewModels.Synchronization
    Public Class SourceSectionViewModel

        Public Property Title As String
        Public Property ItemList As IList(Of SourceItemViewModel)

        ''' <summary>
        ''' ItemList starts as an empty list, so it is never Nothing unless reassigned.
        ''' </summary>
        Public Sub New()
            Me.ItemList = New List(Of SourceItemViewModel)
        End Sub

    End Class
End Namespace
