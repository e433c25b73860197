/*
 * An attachment keyed by mail and name, so one mail cannot hold two attachments with the same
 * name.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    [Table("mail_attachment")]
    public class MailAttachment
    {
        [Key, Column(Order = 0)]
        public int MailId { get; set; }

        [Key, Column(Order = 1), StringLength(255)]
        public string Name { get; set; }

        [ForeignKey("MailId")]
        public virtual Mail Mail { get; set; }
    }
}
