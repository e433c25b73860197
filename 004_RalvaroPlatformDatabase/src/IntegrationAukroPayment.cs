/*
 * Maps an Aukro payment row as a Payment subtype, linked through foreign keys to an Aukro account,
 * an Aukro customer and an Aukro order. It overrides the display properties, so the account name
 * comes from the linked account's Login and the sender name from the customer's Username. Each of
 * those is null when its navigation is not set.
 */
using System.ComponentModel.DataAnnotations.Schema;
using Ralvaro.Model;
using System;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_payment")]
    public class IntegrationAukroPayment : Payment
    {
        public short? IdAccount { get; set; }

        public Int64? IdAukroCustomer { get; set; }

        public int IntegrationAukroOrderId { get; set; }

        [ForeignKey("IdAccount")]
        public virtual IntegrationAukroAccount IntegrationAukroAccount { get; set; }

        [ForeignKey("IdAukroCustomer")]
        public virtual IntegrationAukroCustomer IntegrationAukroCustomer { get; set; }

        [ForeignKey("IntegrationAukroOrderId")]
        public virtual IntegrationAukroOrder IntegrationAukroOrder { get; set; }


        /// <summary>
        /// A "type" request is matched case-insensitively and gets a fixed label. Any other name
        /// goes to the base Payment. A null name throws on ToLower.
        /// </summary>
        public override string GetAttribute(string Name)
        {
            if (Name.ToLower() == "type")
                return "Aukro Platba";

            return base.GetAttribute(Name);
        }

        public override string AccountName
        {
            get
            {
                if (IntegrationAukroAccount != null)
                    return IntegrationAukroAccount.Login;
                else
                    return null;
            }
        }

        public override string SenderName
        {
            get
            {
                if (IntegrationAukroCustomer != null)
                    return IntegrationAukroCustomer.Username;
                else
                    return null;
            }
        }

        /// <summary>
        /// This fixed label is also what the base GetAttribute returns for "type" through
        /// SourceName.
        /// </summary>
        public override string SourceName
        {
            get
            {
                return "Aukro Platba";
            }
        }
    }
}
