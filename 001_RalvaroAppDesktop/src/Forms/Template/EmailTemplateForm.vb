Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms.Template
''' <summary>
''' Edits an e-mail template: title, subject, text and scope are bound to the template; the scope and
''' the attachment are handed to the controller through the events, which reloads the view model.
''' </summary>
Friend Class EmailTemplateForm
    Implements IForm(Of MailTemplateViewModel)

    Public Event AttachmentEnabledChanged(Enabled As Boolean, Sender As EmailTemplateForm)
    Public Event AttachmentTemplateChanged(ViewModel As ComboBoxItemViewModel, Sender As EmailTemplateForm)
    Public Event ScopeChanged(Scope As Ralvaro.Model.View, Sender As EmailTemplateForm)

    ' Set while the controls are filled, so that filling them raises no event.
    Private Loading As Boolean

    Private _ViewModel As MailTemplateViewModel
    Public Property ViewModel As MailTemplateViewModel Implements IForm(Of MailTemplateViewModel).ViewModel
        Get
            Return _ViewModel
        End Get
        Set(value As MailTemplateViewModel)
            LoadViewModel(value)
        End Set
    End Property

    Public Sub LoadViewModel(ViewModel As MailTemplateViewModel)
        _ViewModel = ViewModel
        Loading = True
        AttachmentComboBox.DataSource = ViewModel.AttachmentTemplateCollection.ToList
        AttachmentComboBox.SelectedItem = ViewModel.SelectedAttachmentTemplate
        AttachmentCheckBox.Checked = ViewModel.SelectedAttachmentTemplate IsNot Nothing
        AttachmentComboBox.Enabled = AttachmentCheckBox.Checked
        Loading = False
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A combo fills from its DataSource only once shown, so the selection is made again.
        LoadViewModel(ViewModel)
        Loading = True
        ' Only views that allow e-mails are offered as the scope.
        ScopeComboBox.DataSource = (From V In Database.View Where V.AllowEmail Order By V.Name).ToList
        ScopeComboBox.SelectedItem = DirectCast(DataSource, Ralvaro.Model.TemplateEmail).View
        Loading = False
    End Sub

    Private Sub ScopeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ScopeComboBox.SelectedIndexChanged
        If Not Loading AndAlso ScopeComboBox.SelectedItem IsNot Nothing Then RaiseEvent ScopeChanged(DirectCast(ScopeComboBox.SelectedItem, Ralvaro.Model.View), Me)
    End Sub

    Private Sub AttachmentCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AttachmentCheckBox.CheckedChanged
        If Not Loading Then RaiseEvent AttachmentEnabledChanged(AttachmentCheckBox.Checked, Me)
    End Sub

    Private Sub AttachmentComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles AttachmentComboBox.SelectionChangeCommitted
        If Not Loading Then RaiseEvent AttachmentTemplateChanged(DirectCast(AttachmentComboBox.SelectedItem, ComboBoxItemViewModel), Me)
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus validates the current control, so its binding writes before the dialog closes.
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        If AcceptChanges(Database) Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter inside the text stays a line break.
                If Not ContentTextBox.Focused Then tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

End Class
End Namespace
