' Builds an email for a sale or other exportable entity from an email template, sends it over SMTP
' and logs it in the context's Mail and MailAttachment sets. Every Execute first calls Initialize,
' which configures the shared SmtpClient from the first Setting row. ComposeMessage then builds
' the body and an optional PDF, and SaveMessage logs each sent message. The batch Execute composes
' all messages before a confirmation form and sends only on OK. Disposing the handler disposes the
' SmtpClient.
Imports System.IO
Imports System.Net.Mail

Namespace Platform.Messaging
    Friend Class SellMailHandler
        Implements IDisposable
        Private ReadOnly DB As Global.Ralvaro.Platform.Database.Context
        Private ReadOnly DocumentNameResolver As New Platform.Drawing.DocumentNameResolver
        Private ReadOnly PdfDocumentComposer As Global.Ralvaro.Platform.Drawing.PdfDocumentComposer
        Private ReadOnly SmtpClient As New SmtpClient
        Private ReadOnly TextComposer As Global.Ralvaro.Platform.Text.TextComposer

        Public Sub New(DB As Global.Ralvaro.Platform.Database.Context)
            Me.DB = DB
            PdfDocumentComposer = New Global.Ralvaro.Platform.Drawing.PdfDocumentComposer(DB, New Global.Ralvaro.Platform.Text.Resolve.CollectionResolver(DB), New Global.Ralvaro.Platform.Text.TextResolver(DB))
            TextComposer = New Global.Ralvaro.Platform.Text.TextComposer(DB)
        End Sub

        Public Sub Execute(Recipient As String, Entity As Model.IExportable, Template As Model.TemplateEmail)
            Initialize()
            Dim Message As MailMessage = ComposeMessage(Recipient, Entity, Template)
            ' If Send throws, SaveMessage is skipped, so no Mail row is added for that message.
            SmtpClient.Send(Message)
            SaveMessage(Message, Entity)
        End Sub

        Public Sub Execute(Entities As IEnumerable(Of Model.IExportable), Template As Model.TemplateEmail)
            Initialize()

            Dim Controller As New Controllers.Form.Collection.Distribution.Sell.MailCreateCollectionFormController(DB)
            Dim TextResolver As New Global.Ralvaro.Platform.Text.TextResolver(DB)
            ' Keys are cast to SellBase, so a non-sale entity throws InvalidCastException and a
            ' repeated entity throws ArgumentException. Each recipient comes from resolving
            ' "[email]" against the entity.
            Dim Messages = Entities.ToDictionary(Function(x) DirectCast(x, Model.SellBase), Function(x) ComposeMessage(TextResolver.Resolve("[email]", x), x, Template))

            ' Any result other than OK drops the whole batch, which is neither sent nor logged.
            If Controller.Show(Messages.Keys, Messages.Values, Template) = DialogResult.OK Then
                ' A failing send throws out of the loop, leaving earlier messages sent and logged
                ' and later ones not.
                For Each Message In Messages
                    SmtpClient.Send(Message.Value)
                    SaveMessage(Message.Value, Message.Key)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Sender, Bcc and receipt options come from the first Setting row, which throws if there
        ''' is none. The recipient is trimmed first, but an invalid address still throws
        ''' FormatException. The template's HTML flag drives both the composition and IsBodyHtml.
        ''' </summary>
        Private Function ComposeMessage(Recipient As String, Entity As Model.IExportable, Template As Model.TemplateEmail) As MailMessage
            Dim Config As Global.Ralvaro.Platform.Database.Setting = DB.Setting.First
            Dim Sender As New MailAddress(Config.MailSenderAddress, Config.MailSenderName)
            Dim ToAddress As New MailAddress(Recipient.Trim())
            Dim Message As New MailMessage(Sender, ToAddress) With {
                .Subject = Template.Subject,
                .Body = TextComposer.Compose(Entity, Template.Content, Template.HTML, Nothing),
                .IsBodyHtml = Template.HTML
            }

            If Config.MailBcc IsNot Nothing Then Message.Bcc.Add(Config.MailBcc)
            ' Asks for a delivery notice on success and adds both read-receipt headers pointing
            ' back to the sender.
            If Config.MailSenderNotify Then
                Message.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess
                Message.Headers.Add("Return-Receipt-To", Config.MailSenderAddress)
                Message.Headers.Add("Disposition-Notification-To", Config.MailSenderAddress)
            End If

            If Template.AttachmentTemplate IsNot Nothing Then
                Dim AttachmentTemplate As Global.Ralvaro.Platform.Database.DocumentTemplate = DB.DocumentTemplate.Find(Template.AttachmentTemplate.Value)
                ' A missing template makes the null-conditional yield Nothing, which If treats as
                ' false, so a missing template and a version below 2 both give no attachment.
                If AttachmentTemplate?.Version >= 2 Then
                    Dim AttachmentEntity As Model.IExportable = GetAttachmentEntity(Entity, AttachmentTemplate)
                    ' A Nothing from GetAttachmentEntity skips the PDF, but the mail is still
                    ' composed and sent.
                    If AttachmentEntity IsNot Nothing Then
                        Dim MemoryStream As New MemoryStream
                        PdfDocumentComposer.Compose(AttachmentEntity, AttachmentTemplate).Save(MemoryStream)
                        Dim Attachment As New Attachment(MemoryStream, $"{DocumentNameResolver.Resolve(AttachmentEntity, AttachmentTemplate)}.pdf")
                        Message.Attachments.Add(Attachment)
                    End If
                End If
            End If

            Return Message
        End Function

        ''' <summary>
        ''' For a sale with an invoice-scoped template, returns one of its invoices chosen by prefix
        ''' type; for anything else, returns the entity itself.
        ''' </summary>
        Private Function GetAttachmentEntity(Entity As Model.IExportable, Template As Global.Ralvaro.Platform.Database.DocumentTemplate) As Model.IExportable
            Select Case True
                Case TypeOf Entity Is Global.Ralvaro.Platform.Database.Sell AndAlso Template.Scope = "invoice"
                    If Template.InvoiceType IsNot Nothing Then
                        ' InvoiceType 0 selects Proforma, 1 selects Credit and 2 selects Tax.
                        ' If the sale lacks that type, Nothing is returned without falling back to
                        ' Invoice.
                        If Template.InvoiceType = Global.Ralvaro.Platform.Database.DocumentTemplateInvoiceType.Proforma Then
                            Return DirectCast(Entity, Global.Ralvaro.Platform.Database.Sell).InvoiceCollection.FirstOrDefault(Function(x) x.Prefix.Type = Model.InvoiceType.Proforma)
                        ElseIf Template.InvoiceType = Global.Ralvaro.Platform.Database.DocumentTemplateInvoiceType.Tax Then
                            Return DirectCast(Entity, Global.Ralvaro.Platform.Database.Sell).InvoiceCollection.FirstOrDefault(Function(x) x.Prefix.Type = Model.InvoiceType.Tax)
                        ElseIf Template.InvoiceType = Global.Ralvaro.Platform.Database.DocumentTemplateInvoiceType.Credit Then
                            Return DirectCast(Entity, Global.Ralvaro.Platform.Database.Sell).InvoiceCollection.FirstOrDefault(Function(x) x.Prefix.Type = Model.InvoiceType.Credit)
                        End If
                    End If
                    ' Reached when InvoiceType is Nothing or matches none of the three branches;
                    ' yields the first plain Invoice, or Nothing.
                    Return DirectCast(Entity, Global.Ralvaro.Platform.Database.Sell).InvoiceCollection.FirstOrDefault(Function(x) x.Prefix.Type = Model.InvoiceType.Invoice)
                Case Else
                    Return Entity
            End Select
        End Function

        ''' <summary>
        ''' Records the first To address, subject, body, HTML flag and time, links SellId only for a
        ''' SellBase, and adds one MailAttachment row per attachment holding just its name. Rows are
        ''' only added to the context; no save is called here.
        ''' </summary>
        Private Sub SaveMessage(Message As MailMessage, Entity As Model.IExportable)
            Dim MailEntity As Global.Ralvaro.Platform.Database.Mail = DB.Mail.Create
            MailEntity.Recipient = Message.To.First.Address
            MailEntity.Subject = Message.Subject
            MailEntity.Body = Message.Body
            MailEntity.IsHtml = Message.IsBodyHtml
            MailEntity.Date = Date.Now
            If TypeOf Entity Is Model.SellBase Then MailEntity.SellId = DirectCast(Entity, Model.SellBase).Id
            DB.Mail.Add(MailEntity)

            For Each Attachment In Message.Attachments
                Dim MailAttachmentEntity As Global.Ralvaro.Platform.Database.MailAttachment = DB.MailAttachment.Create
                MailAttachmentEntity.Mail = MailEntity
                MailAttachmentEntity.Name = Attachment.Name
                DB.MailAttachment.Add(MailAttachmentEntity)
            Next
        End Sub

        Private initializedValue As Boolean
        Private Sub Initialize()
            ' The flag is set after this block, so if reading settings throws, the next Execute
            ' retries. Credentials are set only when MailAuthentication is on.
            If Not initializedValue Then
                Dim Config As Global.Ralvaro.Platform.Database.Setting = DB.Setting.First
                SmtpClient.Host = Config.MailServer
                SmtpClient.Port = Config.MailPort
                SmtpClient.EnableSsl = Config.MailSSL
                If Config.MailAuthentication Then SmtpClient.Credentials = New Net.NetworkCredential(Config.MailLogin, Config.MailPassword)
            End If

            initializedValue = True
        End Sub

        Private disposedValue As Boolean

        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not disposedValue Then
                If disposing Then
                    SmtpClient.Dispose()
                End If
            End If
            disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in 'Dispose(disposing As Boolean)' method
            Dispose(disposing:=True)
        End Sub

    End Class
End Namespace
