' Holds one notification's identifier, title, description and date for display.
Namespace ViewModels
Public Class NotificationViewModel
    Public Property Id As Integer
    Public Property Title As String
    Public Property Description As String
    Public Property [Date] As Date
End Class
End Namespace
