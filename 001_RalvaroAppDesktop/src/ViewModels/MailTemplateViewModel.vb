' Offers attachment template choices as combo box items and tracks the one selected.
Namespace ViewModels
    Public Class MailTemplateViewModel
        Implements IViewModel

        Public Property AttachmentTemplateCollection As IEnumerable(Of ComboBoxItemViewModel)
        Public Property SelectedAttachmentTemplate As ComboBoxItemViewModel

    End Class
End Namespace
