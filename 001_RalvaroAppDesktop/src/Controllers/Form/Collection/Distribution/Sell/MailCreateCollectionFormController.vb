' Builds order emails for sells. The Show overload stores the email template and then calls the
' base Show. When the user confirms, the form checks whether messages are missing attachments and
' may ask before closing.
Imports System.Net.Mail
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.Form.Collection.Distribution.Sell
    Friend Class MailCreateCollectionFormController
        Inherits Distribution.MailCreateCollectionFormController(Of SellBase)

        Private Property Template As TemplateEmail
        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return "Odeslání emailů k objednávkám"
            End Get
        End Property

#Region "Constructors"
        Public Sub New(DB As Context)
            MyBase.New(DB)
        End Sub
#End Region

#Region "Public declarations"
        ''' <summary>
        ''' The template must be set through this overload before the form opens, because
        ''' Form_ConfirmRequest reads it.
        ''' </summary>
        Public Overloads Function Show(Source As IEnumerable(Of SellBase), Collection As ICollection(Of MailMessage), Template As TemplateEmail) As DialogResult
            Me.Template = Template

            Return Show(Source, Collection)
        End Function
#End Region
#Region "Private declarations"
        Protected Overrides Sub Form_ConfirmRequest(sender As Forms.CollectionCreateForm(Of ViewModels.MailRowViewModel), e As EventArgs)
            ' The check runs only when the template has an attachment template and some message
            ' has no attachments. It asks whether to continue despite the missing attachments. Any
            ' answer other than Yes returns, leaving the dialog open.
            If Template.AttachmentTemplate IsNot Nothing AndAlso Collection.Any(Function(x) x.Attachments.Any() = False) AndAlso MessageBox.Show("Některé emailové zprávy neobsahují potřebné přílohy. Přejete si přesto pokračovat?", "Chybějící přílohy", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Return
            End If

            ' Setting DialogResult on the modal form closes it with OK.
            sender.DialogResult = DialogResult.OK
        End Sub
#End Region
    End Class
End Namespace
