' Holds the mail template rows to list and the one currently selected.
Namespace ViewModels
    Public Class MailTemplateRowCollectionViewModel

        Public Property TemplateCollection As IEnumerable(Of MailTemplateRowViewModel)
        Public Property SelectedTemplate As MailTemplateRowViewModel

    End Class
End Namespace
