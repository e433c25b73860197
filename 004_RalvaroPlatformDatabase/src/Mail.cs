/*
 * A stored email with recipient, subject, body, HTML flag and date. It is optionally linked to a
 * Sell and owns its attachments. The constructor starts with an empty attachment set.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System;

namespace Ralvaro.Platform.Database
{
    [Table("mail")]
    public class Mail
    {
        public int Id { get; set; }

        public int? SellId { get; set; }

        [StringLength(128)]
        public string Recipient { get; set; }

        [StringLength(256)]
        public string Subject { get; set; }

        public string Body { get; set; }

        public bool IsHtml { get; set; }

        public DateTime Date { get; set; }

        [ForeignKey("SellId")]
        public virtual Sell Sell { get; set; }

        public virtual HashSet<MailAttachment> MailAttachmentCollection { get; set; }

        public Mail()
        {
            MailAttachmentCollection = new HashSet<MailAttachment>();
        }
    }
}
