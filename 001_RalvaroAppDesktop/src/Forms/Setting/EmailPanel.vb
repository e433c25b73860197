' A settings panel that binds mail server, sender and login fields to a shared settings
' BindingSource and manages an ordered list of email templates. LoadData must run first: it keeps
' the context, wires the bindings, renumbers template sequences and fills the Templates control
' with scope and template view models. The add, edit, remove, up and down handlers change template
' entities in the context's local collections, then rebuild the whole template collection view
' model and reload it. Two mappers pair each entity with its view model, so a handler can get from
' a clicked row back to its entity. BCC is not bound and is written back only by SaveData.
Imports Ralvaro.App.Desktop.ViewModels
Imports WinFormToolkit

Namespace Forms.Setting
Partial Friend Class EmailPanel

    Private Property DB As RalvaroContext
    Private Property SettingBS As BindingSource


    Private Property FormController As Controllers.Form.MailTemplateFormController

    ''' <summary>
    ''' Each call adds a new set of bindings to the controls, so this is meant to run once per
    ''' panel.
    ''' </summary>
    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)
        Me.DB = DB
        Me.SettingBS = SettingBS

        FormController = New Controllers.Form.MailTemplateFormController(DB)

        ' Passing True turns on formatting, which converts non-text values such as the port to and
        ' from the text box.
        txtMailServer.DataBindings.Add(New Binding("Text", SettingBS, "MailServer",
                                                   True))
        txtMailPort.DataBindings.Add(New Binding("Text", SettingBS, "MailPort",
                                                 True))
        cbMailSSL.DataBindings.Add(New Binding("Checked", SettingBS, "MailSSL",
                                               True))
        txtMailSenderName.DataBindings.Add(New Binding("Text", SettingBS, "MailSenderName",
                                                       True))
        txtMailSenderAddress.DataBindings.Add(New Binding("Text", SettingBS, "MailSenderAddress",
                                                          True))
        cbMailSenderNotify.DataBindings.Add(New Binding("Checked", SettingBS, "MailSenderNotify",
                                                        True))
        cbAuthentication.DataBindings.Add(New Binding("Checked", SettingBS, "MailAuthentication",
                                                      True))
        txtMailLogin.DataBindings.Add(New Binding("Text", SettingBS, "MailLogin",
                                                  True))
        txtMailPassword.DataBindings.Add(New Binding("Text", SettingBS, "MailPassword",
                                                     True))
        ' BCC has no binding; its checkbox is derived from whether the first setting row's MailBcc
        ' is Nothing, and the text box is filled only in that case.
        cbAuthentication.Checked = DB.Setting.First.MailAuthentication
        cbBccAllowed.Checked = DB.Setting.First.MailBcc IsNot Nothing
        If cbBccAllowed.Checked Then
            txtBcc.Text = DB.Setting.First.MailBcc
        End If
        ' CheckEmail sets the enabled state once, because the CheckedChanged handlers fire only on
        ' later changes. CorrectSequence runs before any template view model is built.
        CheckEmail()
        CorrectSequence()

        ' Scopes load first because GetScopeViewModel registers each view with
        ' ScopeViewModelMapper, which GetTemplateViewModel then uses to look up a template's
        ' scope.
        Templates.LoadView(GetScopeCollectionViewModel())
        Templates.LoadView(GetTemplateCollectionViewModel())
    End Sub

    Private Sub CheckEmail() Handles cbAuthentication.CheckedChanged, cbBccAllowed.CheckedChanged

        If cbBccAllowed.Checked Then
            lbBcc.Enabled = True
            txtBcc.Enabled = True
        Else
            lbBcc.Enabled = False
            txtBcc.Enabled = False
        End If

        If cbAuthentication.Checked Then
            gbAuthentication.Enabled = True
        Else
            gbAuthentication.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Renumbers local templates to 0..n-1 in their current order. For example, sequences 3, 7, 9
    ''' become 0, 1, 2; equal values keep their order in the local collection.
    ''' </summary>
    Private Sub CorrectSequence()
        Dim sequence = 0
        Dim qry = From x In DB.TemplateEmail.Local Order By x.Sequence
        For Each item In qry.ToList
            item.Sequence = sequence
            sequence += 1
        Next
    End Sub

    Private ReadOnly ScopeViewModelMapper As New ViewModelMapper(Of Model.View, TemplateScopeViewModel)

    Private Function GetScopeCollectionViewModel() As TemplateScopeCollectionViewModel
        Dim vm As New TemplateScopeCollectionViewModel
        With vm
            .ScopeCollection = DB.View.Local.
                Where(Function(x) x.AllowEmail).
                Select(Function(x) GetScopeViewModel(x)).
                ToList
        End With
        Return vm
    End Function

    Private Function GetScopeViewModel(Model As Model.View) As TemplateScopeViewModel
        Dim vm As New TemplateScopeViewModel With {
            .Title = Model.Name
        }
        ' Records the pairing so GetViewModel later returns this same instance for the view.
        ScopeViewModelMapper.SetViewModel(Model, vm)
        Return vm
    End Function


    Private ReadOnly TemplateViewModelMapper As New ViewModelMapper(Of Model.TemplateEmail, MailTemplateRowViewModel)


    Private Function GetTemplateCollectionViewModel() As MailTemplateRowCollectionViewModel
        Dim vm As New MailTemplateRowCollectionViewModel
        With vm
            .TemplateCollection = DB.Template.Local.OfType(Of Model.TemplateEmail).
                OrderBy(Function(x) x.Sequence).
                Select(Function(x) GetTemplateViewModel(x)).
                ToList
        End With
        Return vm
    End Function

    Private Function GetTemplateViewModel(Model As Model.TemplateEmail) As MailTemplateRowViewModel
        Dim vm As New MailTemplateRowViewModel With {
            .Title = Model.Title
        }
        ' A template with no View gets no Scope on its row.
        If Model.View IsNot Nothing Then
            vm.Scope = ScopeViewModelMapper.GetViewModel(Model.View)
        End If
        TemplateViewModelMapper.SetViewModel(Model, vm)
        Return vm
    End Function


    Private Sub Templates_AddRequest(Sender As TemplateEmailControl) Handles Templates.AddRequest
        Dim Model = DB.TemplateEmail.Create
        ' The next sequence is the current maximum plus one. For 0, 1, 2 it gives 3; with no email
        ' templates the Nothing maximum defaults to -1, giving 0.
        Model.Sequence = DB.Template.Local.OfType(Of Model.TemplateEmail).Max(Function(x) CType(x.Sequence, Integer?)).GetValueOrDefault(-1) + 1

        ' StoreChanges is paired with CancelChanges when the dialog returns OK and with
        ' RevertChanges otherwise.
        DB.StoreChanges()
        If FormController.ShowDialog(Model) = DialogResult.OK Then
            DB.CancelChanges()
            ' The entity joins the Template set only after OK, so a cancelled add leaves no new
            ' template.
            DB.Template.Add(Model)
            Dim vm = GetTemplateCollectionViewModel()
            vm.SelectedTemplate = TemplateViewModelMapper.GetViewModel(Model)
            Templates.LoadView(vm)
        Else
            DB.RevertChanges()
        End If


    End Sub

    Private Sub Templates_EditRequest(Sender As TemplateEmailControl, ViewModel As MailTemplateRowViewModel) Handles Templates.EditRequest
        ' The mapper resolves the clicked row back to the entity it was built from.
        Dim Model = TemplateViewModelMapper.GetModel(ViewModel)

        DB.StoreChanges()
        If FormController.ShowDialog(Model) = DialogResult.OK Then
            DB.CancelChanges()
            Dim vm = GetTemplateCollectionViewModel()
            vm.SelectedTemplate = TemplateViewModelMapper.GetViewModel(Model)
            Templates.LoadView(vm)
        Else
            DB.RevertChanges()
        End If

    End Sub

    Private Sub Templates_RemoveRequest(Sender As TemplateEmailControl, ViewModel As MailTemplateRowViewModel) Handles Templates.RemoveRequest
        Dim Model = TemplateViewModelMapper.GetModel(ViewModel)
        ' The entity is removed from both the set and its local collection before the rebuild, and
        ' the reloaded view has no selection. The gap left in the sequence numbers does not affect
        ' moving, which only compares values.
        DB.Template.Remove(Model)
        DB.Template.Local.Remove(Model)

        Dim vm = GetTemplateCollectionViewModel()

        Templates.LoadView(vm)
    End Sub


    Private Sub Templates_UpRequest(Sender As TemplateEmailControl, ViewModel As MailTemplateRowViewModel) Handles Templates.UpRequest
        Dim Model = TemplateViewModelMapper.GetModel(ViewModel)

        ' The predecessor is the template with the highest sequence below this one; the two swap
        ' values. For the first row there is none, so nothing changes, but the view is still
        ' reloaded with the row selected.
        Dim PredecessorModel = DB.Template.Local.OfType(Of Model.TemplateEmail).
            Where(Function(x) x.Sequence < Model.Sequence).
            OrderBy(Function(x) x.Sequence).LastOrDefault

        If PredecessorModel IsNot Nothing Then
            Dim modelSequence = Model.Sequence
            Model.Sequence = PredecessorModel.Sequence
            PredecessorModel.Sequence = modelSequence
        End If

        Dim vm = GetTemplateCollectionViewModel()
        vm.SelectedTemplate = TemplateViewModelMapper.GetViewModel(Model)


        Templates.LoadView(vm)
    End Sub

    Private Sub Templates_DownRequest(Sender As TemplateEmailControl, ViewModel As MailTemplateRowViewModel) Handles Templates.DownRequest
        Dim Model = TemplateViewModelMapper.GetModel(ViewModel)

        ' This mirrors the up case: the successor is the lowest sequence above this one. On the
        ' last row nothing is swapped.
        Dim SuccessorModel = DB.Template.Local.OfType(Of Model.TemplateEmail).
            Where(Function(x) x.Sequence > Model.Sequence).
            OrderBy(Function(x) x.Sequence).FirstOrDefault

        If SuccessorModel IsNot Nothing Then
            Dim modelSequence = Model.Sequence
            Model.Sequence = SuccessorModel.Sequence
            SuccessorModel.Sequence = modelSequence
        End If

        Dim vm = GetTemplateCollectionViewModel()
        vm.SelectedTemplate = TemplateViewModelMapper.GetViewModel(Model)
        Templates.LoadView(vm)
    End Sub

    Public Sub SaveData()
        ' BCC is saved only when the box is checked and the text is not empty. Otherwise it is set
        ' to Nothing, and LoadData would then show the box unchecked.
        If cbBccAllowed.Checked AndAlso Not String.IsNullOrEmpty(txtBcc.Text) Then
            DB.Setting.First.MailBcc = txtBcc.Text
        Else
            DB.Setting.First.MailBcc = Nothing
        End If
    End Sub


End Class
End Namespace
