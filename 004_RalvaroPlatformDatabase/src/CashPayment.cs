/*
 * Records a payment taken in cash in cash_payment, on top of the shared Payment data, with the
 * payer's contact and address data. Load can fill the payer from a sell's invoice data and
 * customer. GetRelatedObject adds the customer to the base lookups.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("cash_payment")]
    public class CashPayment : Payment, ISimpleCustomer
    {
        [StringLength(100)]
        public string Company { get; set; } = string.Empty;

        [StringLength(50)]
        public string Name { get; set; } = string.Empty;

        [StringLength(50)]
        public string Surname { get; set; } = string.Empty;

        [StringLength(50)]
        public string Street { get; set; } = string.Empty;

        [StringLength(50)]
        public string City { get; set; } = string.Empty;

        [StringLength(5)]
        public string Zip { get; set; } = string.Empty;

        [StringLength(11)]
        public string Ico { get; set; } = string.Empty;

        [StringLength(20)]
        public string Dic { get; set; } = string.Empty;

        [StringLength(20)]
        public string Phone { get; set; } = string.Empty;

        [StringLength(100)]
        public string Email { get; set; } = string.Empty;

        [StringLength(2)]
        public string CountryCode { get; set; }

        /// <summary>
        /// This is the key of the Customer navigation below; null means a payer without a linked
        /// customer record.
        /// </summary>
        [ForeignKey("Customer")]
        public int? IdCustomer { get; set; }

        [ForeignKey("CountryCode")]
        public virtual Country Country { get; set; }

        public virtual Customer Customer { get; set; }

        public override string AccountName
        {
            get { return "Hotovost"; }
        }

        public override string SenderName
        {
            // The parts are joined with a space whatever they hold, so an empty name and surname
            // give a single space.
            get { return this.Name + " " + this.Surname; }
        }

        public override string SourceName
        {
            get
            {
                return "Hotově";
            }
        }

        public override void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            // The shared payment loading runs first, then the sell-specific copy.
            base.Load(EntityType, Entity, DB);

            if (EntityType == "sell")
            {
                // Payer data is copied only while no customer is linked, so a payer already set is
                // kept. The copy takes the sell's invoice address and country together with its
                // contacts and tax numbers.
                if (Customer == null)
                {
                    this.IdCustomer = ((Sell)Entity).IdCustomer;
                    this.Customer = ((Sell)Entity).Customer;
                    this.Company = ((Sell)Entity).InvCompany;
                    this.Name = ((Sell)Entity).InvName;
                    this.Surname = ((Sell)Entity).InvSurname;
                    this.Street = ((Sell)Entity).InvStreet;
                    this.City = ((Sell)Entity).InvCity;
                    this.Zip = ((Sell)Entity).InvZip;
                    this.Country = ((Sell)Entity).InvCountry;
                    this.Email = ((Sell)Entity).Email;
                    this.Phone = ((Sell)Entity).Phone;
                    this.Ico = ((Sell)Entity).Ico;
                    this.Dic = ((Sell)Entity).Dic;
                }

                // The amount due is taken only while Amount is zero.
                if (this.Amount == 0)
                {
                    this.Amount = ((Sell)Entity).AmountToPay;
                }
            }
        }

        public override object GetRelatedObject(string Name)
        {
            // The name is compared case-sensitively, so only lowercase customer matches; other
            // names go to the base lookup.
            if (Name == "customer")
            {
                return this.Customer;
            }

            return base.GetRelatedObject(Name);
        }
    }
}
