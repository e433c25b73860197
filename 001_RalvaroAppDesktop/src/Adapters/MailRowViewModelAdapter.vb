' Copies a mail record into a list row. All attachment names are joined with ", ", so a mail with
' no attachments shows an empty string.
Namespace Adapters
  Friend Class MailRowViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Mail, ByVal DB As Model.Context) As ViewModels.MailRowViewModel
      Return New ViewModels.MailRowViewModel With {
        .Id = Model.Id,
        .Subject = Model.Subject,
        .Recipient = Model.Recipient,
        .Attachment = String.Join(", ", Model.MailAttachmentCollection.Select(Function(x) x.Name)),
        .Date = Model.Date
      }
    End Function
#End Region
  End Class
End Namespace
