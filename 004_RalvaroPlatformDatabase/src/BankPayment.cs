/*
 * Records a payment received by bank transfer in bank_payment, on top of the shared Payment data.
 * When loaded from a sell it takes the buyer's bank details and the amount due. When paired with
 * an order it hands its receiving account to that order if the order has none.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("bank_payment")]
    public class BankPayment : Payment, ILoadable
    {
        [StringLength(20)]
        public string Variab { get; set; } = string.Empty;

        [StringLength(255)]
        public string Message { get; set; } = string.Empty;

        [StringLength(128)]
        public string FromName { get; set; } = string.Empty;

        [StringLength(32)]
        public string FromAccount { get; set; } = string.Empty;

        [Column(TypeName = "char")]
        [StringLength(4)]
        public string FromBank { get; set; } = string.Empty;

        public short? IdAccount { get; set; }

        [StringLength(128)]
        public string Code { get; set; }

        [ForeignKey("IdAccount")]
        public virtual Ralvaro.Model.BankAccount BankAccount { get; set; }

        /// <summary>
        /// The shared pairing runs first. Only an order without a bank account gets this payment's
        /// account, with its account number and bank code, so an account already set on the order
        /// is kept.
        /// </summary>
        public override void Pair(Sell Order, Context Database)
        {
            base.Pair(Order, Database);

            if (Order.BankAccount == null && this.BankAccount != null)
            {
                Order.BankAccount = this.BankAccount;
                Order.Account = this.BankAccount.Account;
                Order.Bank = this.BankAccount.Bank;
            }
        }

        public override void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            base.Load(EntityType, Entity, DB);

            // For a sell, bank details are copied only while this payment has no account. The
            // amount due is copied only while Amount is still zero, so values already entered are
            // not overwritten.
            if (EntityType == "sell")
            {
                if (this.BankAccount == null)
                {
                    this.IdAccount = ((Sell)Entity).IdBank;
                    this.BankAccount = ((Sell)Entity).BankAccount;
                    this.FromAccount = ((Sell)Entity).Account;
                    this.FromBank = ((Sell)Entity).Bank;
                    this.FromName = ((Sell)Entity).FullInvName;
                    this.Variab = ((Sell)Entity).Variab;
                }

                if (this.Amount == 0)
                {
                    this.Amount = ((Sell)Entity).AmountToPay;
                }
            }
        }

        public override string GetAttribute(string Name)
        {
            // The name is matched case-insensitively; any other name goes to the base lookup.
            if (Name.ToLower() == "type")
            {
                return "Bankovní převod";
            }

            return base.GetAttribute(Name);
        }

        public override string AccountName
        {
            get { return this.BankAccount?.Name; }
        }

        public override string SenderName
        {
            get { return this.FromName; }
        }

        public override string SourceName
        {
            get { return "Banka"; }
        }
    }
}
