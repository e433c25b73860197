' Tree node with a name, checked and expanded state, and child nodes of the same type.
Namespace ViewModels
Class TreeNodeViewModel

  Property Name As String

  Property Checked As Boolean

  Property Expanded As Boolean

  Property ChildCollection As IEnumerable(Of TreeNodeViewModel)

End Class
End Namespace
