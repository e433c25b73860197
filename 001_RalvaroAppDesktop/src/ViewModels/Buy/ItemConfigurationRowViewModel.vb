' Plain row data for a configuration list: id, quantity and parameter text.
Namespace ViewModels.Buy
Public Class ItemConfigurationRowViewModel
    Public Property Id As Integer
    Public Property Quantity As Integer
    Public Property Parameter As String
End Class
End Namespace
