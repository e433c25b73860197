' One history row holding identifier, timestamp, source, title and quantity as plain properties.
Namespace ViewModels.Product.Configuration
Public Class HistoryRowViewModel
    Public Property Id As Integer

    Public Property [Date] As DateTime

    Public Property Source As String

    Public Property Title As String

    Public Property Quantity As Integer
End Class
End Namespace
