/*
 * Turns invoices into an object tree that XmlSerializer writes as the FSP2003 document: Execute
 * projects each invoice into a rootInvoice and each of its items into a rootInvoiceItem. The
 * attributes on those classes decide how elements and dates appear. Both levels end in ToArray, so
 * the whole tree is built while Execute runs rather than when it is serialized.
 */
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Integration.FSP2003
{
    /// <summary>
    /// Builds the FSP2003 XML document of a set of invoices: one invoice element each, with its
    /// customer, dates, sums and items.
    /// </summary>
    public class FSP2003ExportHandler
    {
        private readonly Context context;

        public FSP2003ExportHandler(Context context)
        {
            this.context = context;
        }

        public root Execute(IEnumerable<Invoice> invoices)
        {
            // An invoice without a Sell gets an empty variable string, which still writes an
            // element, while a null Street or Dic is left out by the serializer. Items follow
            // their Sequence order, and an item without a VAT row gets rate 0.
            return new root
            {
                invoice = invoices.Select(x => new rootInvoice
                {
                    number = InvoiceHelper.GetIdentifier(x),
                    created = x.DateCreated,
                    taxed = x.DateTaxed,
                    due = x.DateDue,
                    variable = x.Sell != null ? x.Sell.Variab : string.Empty,
                    customer = CustomerHelper.GetFullName(x),
                    street = x.Street,
                    city = x.City,
                    zip = x.Zip,
                    country = x.CountryCode,
                    ico = x.Ico,
                    dic = x.Dic,
                    currency = x.CurrencyCode,
                    total = x.Value,
                    item = x.ItemCollection.OrderBy(i => i.Sequence).Select(i => new rootInvoiceItem
                    {
                        title = i.Title,
                        quantity = i.Quantity,
                        price = i.Price,
                        vat = i.InvoiceItemVat != null ? i.InvoiceItemVat.Rate : (byte)0,
                    }).ToArray(),
                }).ToArray()
            };
        }
    }

    public class root
    {
        /// <summary>
        /// Written as repeated invoice elements directly under root, with no wrapping array
        /// element.
        /// </summary>
        [XmlElement]
        public rootInvoice[] invoice { get; set; }
    }

    public class rootInvoice
    {
        public string number { get; set; }
        /// <summary>
        /// The date type writes only the date part, so the time of DateCreated is dropped.
        /// </summary>
        [XmlElement(DataType = "date")]
        public DateTime created { get; set; }
        [XmlElement(DataType = "date")]
        public DateTime taxed { get; set; }
        [XmlElement(DataType = "date")]
        public DateTime due { get; set; }
        public string variable { get; set; }
        public string customer { get; set; }
        public string street { get; set; }
        public string city { get; set; }
        public string zip { get; set; }
        public string country { get; set; }
        public string ico { get; set; }
        public string dic { get; set; }
        public string currency { get; set; }
        public decimal total { get; set; }
        [XmlElement]
        public rootInvoiceItem[] item { get; set; }
    }

    public class rootInvoiceItem
    {
        public string title { get; set; }
        public short quantity { get; set; }
        public decimal price { get; set; }
        public byte vat { get; set; }
    }
}
