' One mail entry for a list: id, subject, recipient, attachment text and date.
Namespace ViewModels
    Public Class MailRowViewModel
        Public Property Id As Integer
        Public Property Subject As String
        Public Property Recipient As String
        Public Property Attachment As String
        Public Property [Date] As Date

    End Class
End Namespace
