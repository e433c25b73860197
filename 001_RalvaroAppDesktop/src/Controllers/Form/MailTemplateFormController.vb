' Drives the email template form and keeps its TemplateEmail model in step with form events.
' Attachment on/off, attachment template choice and scope changes are written straight into Model.
' After changes that affect the list, a fresh view model is rebuilt and pushed back with
' LoadViewModel. The attachment list is limited by the model's current scope. A shared mapper
' reuses one combo item per template, so a selected item can be turned back into its template.
' Window location, size and state are stored in application settings.
Imports Ralvaro.App.Desktop.Forms.Template
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers.Form
    Friend Class MailTemplateFormController
        Inherits FormController(Of Model.TemplateEmail, MailTemplateViewModel)

#Region "Form"
        ''' <summary>
        ''' Keeps one view model per template for the controller's lifetime. The combo items built
        ''' for the form are the same objects that AttachmentTemplateChanged hands back, which lets
        ''' GetModel map a selection back to its template.
        ''' </summary>
        Private ReadOnly AttachmentTemplateMapper As ViewModelMapper(Of DocumentTemplate, ComboBoxItemViewModel) = New ViewModelMapper(Of DocumentTemplate, ComboBoxItemViewModel)()

        Protected Overrides Property FormLocation As Drawing.Point
            Get
                Return My.Settings.frmEmailTemplateLocation
            End Get
            Set(value As Drawing.Point)
                My.Settings.frmEmailTemplateLocation = value
            End Set
        End Property

        Protected Overrides Property FormSize As Drawing.Size
            Get
                Return My.Settings.frmEmailTemplateSize
            End Get
            Set(value As Drawing.Size)
                My.Settings.frmEmailTemplateSize = value
            End Set
        End Property

        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.frmEmailTemplateState
            End Get
            Set(value As FormWindowState)
                My.Settings.frmEmailTemplateState = value
            End Set
        End Property

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        ''' <summary>
        ''' DB and Model are assigned before the handlers are attached. Every handler then writes
        ''' into this controller's Model.
        ''' </summary>
        Protected Overrides Function CreateForm() As Forms.IForm(Of MailTemplateViewModel)
            Dim Form As EmailTemplateForm = New EmailTemplateForm
            Form.Database = DB
            Form.DataSource = Model
            AddHandler Form.AttachmentEnabledChanged, AddressOf Form_AttachmentEnabledChanged
            AddHandler Form.AttachmentTemplateChanged, AddressOf Form_AttachmentTemplateChanged
            AddHandler Form.ScopeChanged, AddressOf Form_ScopeChanged
            Return Form
        End Function

        Protected Overrides Function GetViewModel(Model As Model.TemplateEmail) As MailTemplateViewModel
            Dim ViewModel As MailTemplateViewModel = New MailTemplateViewModel()
            ' The collection is built first so the mapper already holds an entry for any in-scope
            ' template before the selected one is looked up.
            ViewModel.AttachmentTemplateCollection = GetAttachmentTemplateCollectionViewModel()

            If Model.AttachmentTemplate.HasValue Then
                ViewModel.SelectedAttachmentTemplate = AttachmentTemplateMapper.GetViewModel(DB.DocumentTemplate.Find(Model.AttachmentTemplate.Value))
            End If

            Return ViewModel
        End Function

        Private Function GetAttachmentTemplateCollectionViewModel() As IEnumerable(Of ComboBoxItemViewModel)
            Dim Result As List(Of ComboBoxItemViewModel) = New List(Of ComboBoxItemViewModel)()

            For Each Template In GetAvailableDocumentTemplate()

                ' Templates are registered only the first time they are seen. The title is copied
                ' once and then reused on every later rebuild.
                If Not AttachmentTemplateMapper.HasViewModel(Template) Then
                    AttachmentTemplateMapper.SetViewModel(Template, New ComboBoxItemViewModel With {
                        .Value = Template.Title
                    })
                End If

                Result.Add(AttachmentTemplateMapper.GetViewModel(Template))
            Next

            Return Result
        End Function

        ''' <summary>
        ''' Returns templates of version 2 or higher whose scope matches the model's scope. Scope
        ''' "sell" also accepts "invoice" templates: Scope "sell" gives sell and invoice templates,
        ''' while Scope "invoice" gives only invoice ones. The query is deferred, so it reads
        ''' Model.Scope each time it is enumerated.
        ''' </summary>
        Private Function GetAvailableDocumentTemplate() As IQueryable(Of DocumentTemplate)
            Return From Item In DB.DocumentTemplate
                   Where Item.Version >= 2 AndAlso (Item.Scope = Model.Scope OrElse (Model.Scope = "sell" AndAlso Item.Scope = "invoice"))
        End Function

        Private Sub Form_AttachmentEnabledChanged(Enabled As Boolean, Sender As EmailTemplateForm)

            ' Enabling keeps an already chosen template, and disabling always clears it.
            If Enabled And (Not Model.AttachmentTemplate.HasValue) Then
                ' Picks the first template that fits the scope. Leaves it unset if none fits.
                Dim FirstTemplate As DocumentTemplate = GetAvailableDocumentTemplate().FirstOrDefault()
                If FirstTemplate IsNot Nothing Then
                    Model.AttachmentTemplate = FirstTemplate.Id
                End If
            ElseIf Not Enabled Then
                Model.AttachmentTemplate = Nothing
            End If

            ' Rebuilds the view model so the form shows the template picked or cleared above.
            Sender.LoadViewModel(GetViewModel(Model))
        End Sub

        ''' <summary>
        ''' No reload is done here, because the form already shows the item the user picked.
        ''' </summary>
        Private Sub Form_AttachmentTemplateChanged(ViewModel As ComboBoxItemViewModel, Sender As EmailTemplateForm)

            If ViewModel IsNot Nothing Then
                Model.AttachmentTemplate = AttachmentTemplateMapper.GetModel(ViewModel).Id
            Else
                Model.AttachmentTemplate = Nothing
            End If

        End Sub

        ''' <summary>
        ''' Both the scope id and the view object are updated, then the view model is rebuilt so the
        ''' template list follows the new scope.
        ''' </summary>
        Private Sub Form_ScopeChanged(Scope As Model.View, Sender As EmailTemplateForm)
            Model.Scope = Scope.Id
            Model.View = Scope
            Sender.LoadViewModel(GetViewModel(Model))
        End Sub
#End Region

    End Class
End Namespace
