/*
 * Sends email for exportable entities, using the mail settings in the first Setting row.
 * GetInstance builds the SMTP client from those settings. ComposeMessage builds the body with the
 * text composer and can attach a PDF rendered by PdfDocumentComposer from a document template.
 * Each Execute overload composes, sends, and then calls SaveMessage. SaveMessage adds Mail and
 * MailAttachment records to the shared context but does not save the context itself. All helpers
 * share the one context passed in.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Drawing;
using Ralvaro.Platform.Messaging;
using Ralvaro.Platform.Text;
using Ralvaro.Platform.Text.Resolve;
using Ralvaro.Platform.Text.Resolve.Item;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net.Mail;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Messaging
{
    public class MailHandler : IDisposable
    {
        private bool disposedValue;

        private readonly DocumentNameResolver _documentNameResolver;
        private readonly PdfDocumentComposer _pdfDocumentComposer;
        private readonly ITextComposer _textComposer;
        private readonly ITextResolver _textResolver;
        private readonly Context _context;
        private readonly SmtpClient _smtpClient;
		/// <summary>
		/// Maps a template's invoice type to the prefix type of the invoice to attach. A template
		/// invoice type without an entry here makes the lookup in GetAttachmentEntity throw.
		/// </summary>
		private Dictionary<DocumentTemplateInvoiceType, InvoiceType> invoiceTypeMapping = new Dictionary<DocumentTemplateInvoiceType, InvoiceType>
		{
			{ DocumentTemplateInvoiceType.Proforma,InvoiceType.Proforma },
			{ DocumentTemplateInvoiceType.Credit,InvoiceType.Credit },
			{ DocumentTemplateInvoiceType.Tax,InvoiceType.Tax },
		};

		/// <summary>
		/// Private, so instances come only from GetInstance, which supplies the configured SMTP
		/// client.
		/// </summary>
		private MailHandler(SmtpClient smtpClient, Context context)
        {
            _context = context;
            var collectionResolver = new CollectionResolver(context);
            _textComposer = new TextComposer(context);
            _textResolver = new TextResolver(context);
            _documentNameResolver = new DocumentNameResolver();
            _pdfDocumentComposer = new PdfDocumentComposer(context, collectionResolver, _textResolver);
            _smtpClient = smtpClient;
        }

        public static MailHandler GetInstance(Context context)
        {
            // First() throws when there are no Setting rows. Credentials are set only when
            // MailAuthentication is on.
            var setting = context.Setting.First();
            var smtpClient = new SmtpClient(setting.MailServer, setting.MailPort)
            {
                EnableSsl = setting.MailSSL
            };
            if (setting.MailAuthentication)
            {
                smtpClient.Credentials = new System.Net.NetworkCredential(setting.MailLogin, setting.MailPassword);
            }
            return new MailHandler(smtpClient, context);
        }

        public void Execute(IExportable entity, TemplateEmail template, SellAction action)
        {
            // The recipient is the entity's "[email]" placeholder, resolved by the text resolver.
            // Sending comes before saving, so a failed send throws and leaves no Mail record.
            var Message = ComposeMessage(_textResolver.Resolve("[email]", entity), entity, template, action);
            _smtpClient.Send(Message);
            SaveMessage(Message, entity);
        }

        public void Execute(string recipient, IExportable entity, TemplateEmail template, SellAction action)
        {
            var Message = ComposeMessage(recipient, entity, template, action);
            _smtpClient.Send(Message);
            SaveMessage(Message, entity);
        }

        public void Execute(IEnumerable<IExportable> collection, TemplateEmail template, SellAction action)
        {
            // Only Sell items are kept, and anything else in the collection is skipped. Every
            // message is composed before any is sent, so a compose error such as a bad address
            // stops the run with nothing sent. A send failure partway leaves the earlier sells
            // recorded and the later ones unsent. A Sell listed twice makes ToDictionary throw.
            var sells = collection.OfType<Sell>().ToDictionary(
                x => x,
                x => ComposeMessage(_textResolver.Resolve("[email]", x), x, template, action)
            );
            foreach (var sellMessage in sells)
            {
                _smtpClient.Send(sellMessage.Value);
                SaveMessage(sellMessage.Value, sellMessage.Key);
            }
        }

        private MailMessage ComposeMessage(string recipient, IExportable entity, TemplateEmail template, SellAction action)
        {
            var setting = _context.Setting.First();
            var sender = new MailAddress(setting.MailSenderAddress, setting.MailSenderName);
            // The recipient is trimmed; MailAddress throws on an empty or malformed address. The
            // body culture comes from the template when one is set, otherwise from the current
            // culture.
            var receiver = new MailAddress(recipient.Trim());
            var Message = new MailMessage(sender, receiver)
            {
                Subject = template.Subject,
                Body = _textComposer.Compose(
                    entity,
                    template.Content,
                    template.HTML,
                    template.CultureInfo != null ? new CultureInfo(template.CultureInfo) : CultureInfo.CurrentCulture
                ),
                IsBodyHtml = template.HTML
            };
            if (setting.MailBcc != null)
            {
                Message.Bcc.Add(setting.MailBcc);
            }
            // Asks for a delivery notice on success. The two headers ask the receiving client for
            // read receipts to the sender address.
            if (setting.MailSenderNotify)
            {
                Message.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess;
                Message.Headers.Add("Return-Receipt-To", setting.MailSenderAddress);
                Message.Headers.Add("Disposition-Notification-To", setting.MailSenderAddress);
            }
            // A PDF is attached only if the template names an attachment template, that template
            // exists with Version 2 or later, and an attachment entity is found. The attachment is
            // named after the resolved document name plus ".pdf".
            if (template.AttachmentTemplate.HasValue)
            {
                var documentTemplate = _context.DocumentTemplate.Find(template.AttachmentTemplate.Value);
                if (documentTemplate != null && documentTemplate.Version >= 2)
                {
                    var attachmentEntity = GetAttachmentEntity(entity, documentTemplate, action);
                    if (attachmentEntity != null)
                    {
                        var memory = new MemoryStream();
                        using (var document = _pdfDocumentComposer.Compose(attachmentEntity, documentTemplate))
                        {
                            document.Save(memory);
                        }
                        Message.Attachments.Add(
                            new Attachment(memory, _documentNameResolver.Resolve(attachmentEntity, documentTemplate) + ".pdf")
                        );
                    }
                }
            }
            return Message;
        }

        private IExportable GetAttachmentEntity(IExportable entity, DocumentTemplate template, SellAction action)
        {
			// For a sell with an "invoice" scope template, the attachment is the first invoice of
			// the mapped prefix type; with no InvoiceType, default(InvoiceType) is used. When the
			// action's rule names a prefix, the invoice must also have that prefix Id. If no
			// invoice matches, null comes back and no attachment is added. Any other case renders
			// the entity itself.
			if (entity is SellBase && template.Scope == "invoice") {

				var invoiceType = template.InvoiceType.HasValue ? invoiceTypeMapping[(template.InvoiceType.Value)] : default(InvoiceType);
				return (entity as Sell).InvoiceCollection.FirstOrDefault(x => x.Prefix.Type == invoiceType && (action.Rule.HasInvoiceWithPrefix == null || x.Prefix.Id == action.Rule.HasInvoiceWithPrefix.Id));

			}
			return entity;
        }

        private void SaveMessage(MailMessage Message, IExportable entity)
        {
            var mail = _context.Mail.Create();
            // A composed message has exactly one To address. The date is local time.
            mail.Recipient = Message.To.First().Address;
            mail.Subject = Message.Subject;
            mail.Body = Message.Body;
            mail.IsHtml = Message.IsBodyHtml;
            mail.Date = DateTime.Now;
            if (entity is SellBase)
            {
                mail.SellId = (entity as SellBase).Id;
            }
            _context.Mail.Add(mail);
            // Only attachment names are recorded, not their content.
            foreach (var attachment in Message.Attachments)
            {
                var mailAttachment = _context.MailAttachment.Create();
                mailAttachment.Mail = mail;
                mailAttachment.Name = attachment.Name;
                _context.MailAttachment.Add(mailAttachment);
            }
        }

        /// <summary>
        /// Only the SMTP client is disposed. The context came from the caller and is left open.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                if (disposing)
                {
                    _smtpClient.Dispose();
                }
            }
            disposedValue = true;
        }

        public void Dispose()
        {
            Dispose(true);
        }
    }
}
