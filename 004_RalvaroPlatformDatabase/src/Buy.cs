/*
 * Holds a purchase document with its seller's contact data and its item lines. Load fills it from
 * a customer, copying that customer's invoice address and contacts. It can also fill it from a
 * sell, turning each sell line into a new BuyItem created through the database context. Price then
 * totals the lines.
 */
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("buy")]
    public class Buy : Ralvaro.Model.BuyBase, ISimpleCustomer, Ralvaro.Model.ILoadable
    {
        /// <summary>
        /// The item list starts empty, so Load and Price work on a new purchase.
        /// </summary>
        public Buy()
        {
            this.ItemCollection = new BindingList<BuyItem>();
        }

        public byte IdStatus { get; set; }

        /// <summary>
        /// The seller is linked through the IdSeller key.
        /// </summary>
        [ForeignKey("IdSeller")]
        public virtual Customer Customer { get; set; }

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

        [StringLength(20)]
        public string Ico { get; set; } = string.Empty;

        [StringLength(20)]
        public string Dic { get; set; } = string.Empty;

        [StringLength(20)]
        public string Phone { get; set; } = string.Empty;

        [StringLength(50)]
        [DataType(DataType.EmailAddress)]
        public string Email { get; set; } = string.Empty;

        [StringLength(2)]
        public string CountryCode { get; set; }

        /// <summary>
        /// Sums quantity times unit price over all lines, where a line's quantity counts both its
        /// plain quantity and its units. A line with QuantityWithoutUnit 2, one unit and price 10
        /// adds 30, and an empty list gives 0.
        /// </summary>
        public decimal Price
        {
            get
            {
                decimal Result = 0;

                foreach (BuyItem Item in this.ItemCollection)
                {
                    Result += Item.Quantity * Item.Price;
                }

                return Result;
            }
        }

        [ForeignKey("IdStatus")]
        public virtual BuyStatus Status { get; set; }

        [ForeignKey("CountryCode")]
        public virtual Country Country { get; set; }

        public virtual BindingList<BuyItem> ItemCollection { get; set; }

        public void Load(string EntityType, object Entity, Ralvaro.Model.Context context)
        {
            if (EntityType == "customer")
            {
                this.Customer = (Customer)Entity;

                this.Company = this.Customer.InvCompany;
                this.Name = this.Customer.InvName;
                this.Surname = this.Customer.InvSurname;
                this.Street = this.Customer.InvStreet;
                this.City = this.Customer.InvCity;
                this.Zip = this.Customer.InvZip;
                this.Email = this.Customer.Email;
                this.Phone = this.Customer.Phone1;
                this.Ico = this.Customer.Ico;
                this.Dic = this.Customer.Dic;
            }
            else if (EntityType == "sell")
            {
                foreach (SellItem Item in ((Sell)Entity).ItemCollection)
                {
                    // The item comes from the context's BuyItem set and is linked to this purchase
                    // by both key and reference. It then copies the sell line's product, title,
                    // quantity and price.
                    BuyItem ItemToLoad = ((Context)context).BuyItem.Create();

                    ItemToLoad.IdBuy = this.Id;
                    ItemToLoad.Buy = this;
                    // The largest int value puts loaded items after any item with a smaller
                    // Sequence when lines are ordered by it.
                    ItemToLoad.Sequence = int.MaxValue;

                    ItemToLoad.Load("sell_item", Item, context);

                    this.ItemCollection.Add(ItemToLoad);
                }
            }
        }
    }
}
