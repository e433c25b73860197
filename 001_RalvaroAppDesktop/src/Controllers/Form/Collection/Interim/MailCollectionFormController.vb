' Base for interim e-mail lists. It builds each mail row view model inline instead of through an
' adapter.
Namespace Controllers.Form.Collection.Interim
Friend MustInherit Class MailCollectionFormController(Of TSource)
    Inherits InterimCollectionFormController(Of TSource, Ralvaro.Platform.Database.Mail, Ralvaro.App.Desktop.ViewModels.MailRowViewModel)

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides ReadOnly Property ViewName() As String
        Get
            Return "email"
        End Get
    End Property

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Mail) As ViewModels.MailRowViewModel
        ' Attachment names are joined with a comma and a space, so report.pdf and photo.jpg give
        ' "report.pdf, photo.jpg".
        Return New ViewModels.MailRowViewModel With {
            .Id = Model.Id,
            .Subject = Model.Subject,
            .Recipient = Model.Recipient,
            .Attachment = String.Join(", ", Model.MailAttachmentCollection.Select(Function(x) x.Name)),
            .Date = Model.Date
        }
    End Function
End Class
End Namespace
