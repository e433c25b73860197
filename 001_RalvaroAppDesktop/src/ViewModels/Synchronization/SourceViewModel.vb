' Holds a section list, created empty on construction so it starts non-Nothing.
Namespace ViewModels.Synchronization
Public Class SourceViewModel
	Public Sub New()
		SectionList = New List(Of SourceSectionViewModel)
	End Sub
	Public Property SectionList As IList(Of SourceSectionViewModel)
End Class
End Namespace
