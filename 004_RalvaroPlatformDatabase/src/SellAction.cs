/*
 * Maps a sell_action row that lists the steps an action performs on a sale: creating an invoice
 * under a prefix, printing it, creating a cash payment and printing or mailing it, sending a mail
 * to an address, changing the status, setting a flag and creating a parcel. The nullable template
 * and status ids make those steps optional, and each id has a virtual navigation property that
 * resolves it.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Ralvaro.Platform.Database
{
    [Table("sell_action")]
    public class SellAction
    {
        public int Id { get; set; }
        public bool Automatic { get; set; }
        public string CreateInvoicePrefixId { get; set; }
        public int? PrintInvoiceTemplateId { get; set; }
        public bool CreateInvoiceCashPayment { get; set; }
        public int? PrintInvoiceCashPaymentTemplateId { get; set; }
        public int? MailInvoiceCashPaymentTemplateId { get; set; }
        public int? SendMailTemplateId { get; set; }
        public string SendMailAddress { get; set; }
        public short? ChangeStatusId { get; set; }
        public string Setflag { get; set; }
        public bool CreateParcel { get; set; }

        [ForeignKey("CreateInvoicePrefixId")]
        public virtual InvoicePrefix CreateInvoicePrefix { get; set; }
        [ForeignKey("PrintInvoiceTemplateId")]
        public virtual DocumentTemplate PrintInvoiceTemplate { get; set; }
        [ForeignKey("PrintInvoiceCashPaymentTemplateId")]
        public virtual DocumentTemplate PrintInvoiceCashPaymentTemplate { get; set; }
        [ForeignKey("MailInvoiceCashPaymentTemplateId")]
        public virtual TemplateEmail MailInvoiceCashPaymentTemplate { get; set; }
        [ForeignKey("SendMailTemplateId")]
        public virtual TemplateEmail SendMailTemplate { get; set; }
        [ForeignKey("ChangeStatusId")]
        public virtual SellStatus ChangeStatus { get; set; }
        /// <summary>
        /// The primary key Id is also the foreign key to SellActionRule, so an action and its rule
        /// share one key value in a one-to-one link.
        /// </summary>
        [ForeignKey("Id")]
        public virtual SellActionRule Rule { get; set; }
    }
}
