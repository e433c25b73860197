/*
 * The base payment entity mapped to v_entity_payment, linked to an invoice and an order.
 * AccountName, SenderName and SourceName have no setters, so the base class returns null for them
 * and subtypes override them. Pair attaches the payment to an order, can move the order to its
 * after-pay status, and writes a history entry.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;
using Ralvaro.Model;
using System;
using System.Collections.Generic;

namespace Ralvaro.Platform.Database
{
    [Table("v_entity_payment")]
    public class Payment : IExportable, ILoadable
    {
        public int Id { get; set; }

        public int? IdInvoice { get; set; }

        public string IdInvoicePrefix { get; set; }

        public int? IdOrder { get; set; }

        public decimal Amount { get; set; }

        public DateTime Date { get; set; }

        public virtual Invoice Invoice { get; set; }

        [NotMapped]
        public virtual string AccountName { get; }

        [NotMapped]
        public virtual string SenderName { get; }

        [NotMapped]
        public virtual string SourceName { get; }

        public virtual Sell Sell { get; set; }

        public virtual Invoice TaxInvoice { get; set; }

        public virtual string GetAttribute(string name)
        {
            switch (name.ToLower())
            {
                case "id":
                    return Id.ToString();
                case "date":
                    return Date.ToString("d");
                // Returns SourceName, so a subtype's label appears here without overriding
                // GetAttribute.
                case "type":
                    return SourceName;
            }

            return null;
        }

        public virtual object GetRelatedObject(string name)
        {
            if (name.ToLower() == "sell")
                return Sell;

            return null;
        }

        public List<IExportable> GetRelatedObjects(string name, Model.Context context)
        {
            // The prefix check ignores case, and the remainder after the six-character "order:"
            // goes to Sell in its original case. For example, "Order:Items" forwards "Items".
            // Without the prefix or without a Sell, the result is null.
            if (name.ToLower().StartsWith("order:") && Sell != null)
                return Sell.GetRelatedObjects(name.Substring(6), context);

            return null;
        }

        public object GetValue(string Name)
        {
            throw new NotSupportedException();
        }

        public virtual void Load(string entityType, object entity, Ralvaro.Model.Context context)
        {
            // Only "sell" is handled. The cast throws InvalidCastException when entity is not a
            // Sell.
            if (entityType == "sell")
            {
                IdOrder = ((Sell)entity).Id;
                Sell = ((Sell)entity);
            }
        }

        /// <summary>
        /// Links both sides before testing: the payment's Sell is set and the payment is added to
        /// the order's collection. The status changes only when the price is at most the paid
        /// amount and the current status has an after-pay status. The non-short-circuit &amp;
        /// evaluates both sides, so a null Status throws even when Price exceeds Paid. The history
        /// entry always records the payment's Id.
        /// </summary>
        public virtual void Pair(Sell Order, Context DB)
        {
            Sell = Order;
            Order.PaymentCollection.Add(this);

            if (Order.Price <= Order.Paid & Order.Status.StatusAfterPay != null)
                Order.ChangeStatus(Order.Status.StatusAfterPay, DB);

            Order.AddHistory("Přidání platby s ID " + Id.ToString(), DB);
        }
    }
}
