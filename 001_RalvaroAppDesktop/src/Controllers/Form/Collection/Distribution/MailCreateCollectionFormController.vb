' Base for forms that collect MailMessage objects. It shows them under the "email" view as
' MailRowViewModel rows, so subclasses only supply the entity type.
Imports System.Net.Mail
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection.Distribution
    Friend MustInherit Class MailCreateCollectionFormController(Of TEntity)
        Inherits DistributionCollectionFormController(Of TEntity, System.Net.Mail.MailMessage, MailRowViewModel)

        Private MailRowAdapter As Ralvaro.App.Desktop.Adapters.MailRowViewModelAdapter
        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "email"
            End Get
        End Property

        Public Sub New(DB As Context)
            MyBase.New(DB)
            MailRowAdapter = New Ralvaro.App.Desktop.Adapters.MailRowViewModelAdapter()
        End Sub

        ''' <summary>
        ''' Each message becomes one grid row. Model.To must hold at least one address, because
        ''' First is used and only that first recipient is shown.
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As MailMessage) As MailRowViewModel
            Dim item As MailRowViewModel = New MailRowViewModel With {
                .Subject = Model.Subject,
                .Recipient = Model.To.First().Address
            }
            ' Attachment names are joined with a comma, for example a.pdf and b.pdf give "a.pdf,
            ' b.pdf". No attachments give an empty text.
            item.Attachment = String.Join(", ", Model.Attachments.Select(Function(x) x.Name))
            ' The row date is the moment the row is built, not a value taken from the message.
            item.Date = DateTime.Now

            Return item
        End Function

    End Class
End Namespace
