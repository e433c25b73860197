' Holds the text and icon for a confirmation dialog, plus a flag that enables its protocol button.
Namespace ViewModels
Class ConfirmationDialogViewModel
    Public Property Caption As String
    Public Property Message As String
    Public Property Icon As Drawing.Icon
    Public Property ProtocolButtonEnabled As Boolean
End Class
End Namespace
