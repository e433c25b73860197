' Implements IViewModel and holds the current status item, plus separate forward and backward
' lists of combo box items.
Namespace ViewModels.Sell
Public Class WorkflowViewModel
  Implements IViewModel

  Property Status As ComboBoxItemViewModel

  Property ForwardCollection As IEnumerable(Of ComboBoxItemViewModel)
  Property BackwardCollection As IEnumerable(Of ComboBoxItemViewModel)

End Class
End Namespace
