/*
 * Tests the invoice-number, sell-copy, invoice and parcel-price factories against a TestContext
 * that needs no database server. The Item and SellWith helpers build an unsaved sell from entities
 * the context creates. The invoice and parcel tests pass a Setting row to TestContext, so the
 * factories read their percentages and flags from that row. Each test's expected numbers follow
 * from its own setup.
 */
using System;
using System.Linq;
using Ralvaro.Model;
using Ralvaro.Platform.Database.Factories;
using Xunit;

namespace Ralvaro.Platform.Database.Tests
{
    public class FactoryTests
    {
        /// <summary>
        /// Builds an item whose Title is the name of its type, so each line can be told apart in
        /// assertions; Product stays null unless one is given.
        /// </summary>
        static SellItem Item(TestContext db, SellItemType type, decimal price, Product product = null)
        {
            var item = db.SellItem.Create();
            item.Type = type;
            item.Title = type.ToString();
            item.Price = price;
            item.Product = product;
            return item;
        }

        static Sell SellWith(TestContext db, params SellItem[] items)
        {
            var sell = db.Sell.Create();
            // The copy test and the proforma test assert this same company name, so it must change
            // in all three places together.
            sell.InvCompany = "Žluťoučký kůň s.r.o.";
            foreach (var item in items) sell.ItemCollection.Add(item);
            // Attach adds a Czech country to the context as unchanged, so it is tracked but not
            // inserted.
            db.Country.Attach(new Country { Code = CountryCode.CzechRepublic });
            return sell;
        }

        [Fact]
        public void InvoiceNumberIsPrefixAndIdPaddedToPrefixLength()
        {
            // Id 42 is left-padded with zeros to the prefix Length of 5, which gives 00042 after
            // the FV prefix.
            var invoice = new Invoice { Id = 42, Prefix = new InvoicePrefix { Id = "FV", Length = 5 } };
            Assert.Equal("FV00042", new InvoiceNumberFactory().Create(invoice));
        }

        [Fact]
        public void SellCopyTakesHeaderAndCopiesOfItems()
        {
            using (var db = new TestContext())
            {
                var source = SellWith(db, Item(db, SellItemType.Product, 100), Item(db, SellItemType.Postage, 89));
                source.Note = "rychle";

                var copy = new SellFactory().Create(source, db);

                Assert.Equal("Žluťoučký kůň s.r.o.", copy.InvCompany);
                Assert.Equal("rychle", copy.Note);
                Assert.Equal(new[] { 100m, 89m }, copy.ItemCollection.Select(x => x.Price));
                Assert.All(copy.ItemCollection, x => Assert.Same(copy, x.Sell));
                // Intersect uses default equality, so an empty result means the copy holds its own
                // item objects, not the source's.
                Assert.Empty(copy.ItemCollection.Intersect(source.ItemCollection));
                // Passing false copies only the header and leaves the item collection empty.
                Assert.Empty(new SellFactory().Create(source, db, false).ItemCollection);
            }
        }

        [Fact]
        public void ProformaFromSellLeavesOutPostageAndDiscountAndAsksDeposit()
        {
            using (var db = new TestContext(new Setting { InvoiceProformaPercent = 30 }))
            {
                var sell = SellWith(db,
                    Item(db, SellItemType.Product, 1000),
                    Item(db, SellItemType.Product, 500, new Product { Deposit = 200 }),
                    Item(db, SellItemType.Postage, 89),
                    Item(db, SellItemType.Discount, -50));
                var prefix = new InvoicePrefix { Id = "ZF", Type = InvoiceType.Proforma };

                // At 30 percent, the plain 1000 product line becomes 300. The product with Deposit
                // 200 becomes 200 rather than 150. Postage and discount get no invoice line.
                var invoice = new InvoiceFactory().CreateBySell(7, prefix, sell, db);

                Assert.Equal(7, invoice.Id);
                Assert.Equal("ZF", invoice.IdPrefix);
                Assert.Equal(invoice.DateCreated.AddDays(14), invoice.DateDue);
                Assert.Equal("Žluťoučký kůň s.r.o.", invoice.Company);
                Assert.Equal(new[] { 300m, 200m }, invoice.ItemCollection.Select(x => x.Price));
            }
        }

        [Fact]
        public void ProformaOfAZeroRateLineIsAllBase()
        {
            using (var db = new TestContext(new Setting { OwnerIsVatPayer = true, InvoiceProformaPercent = 30 }))
            {
                var item = Item(db, SellItemType.Product, 1000);
                item.SellItemVat = new SellItemVat { Rate = 0, IsIncluded = true, Base = 1000 };

                var invoice = new InvoiceFactory().CreateBySell(9, new InvoicePrefix { Id = "ZF", Type = InvoiceType.Proforma }, SellWith(db, item), db);

                var vat = invoice.ItemCollection.Single().InvoiceItemVat;
                // Thirty percent of the 1000 base gives a base of 300, and the zero rate leaves
                // VAT at 0.
                Assert.Equal((300m, 0m), (vat.Base, vat.Vat));
            }
        }

        [Fact]
        public void DeclaredPriceOfAParcelRoundsUpToAThousand()
        {
            using (var db = new TestContext(new Setting { ParcelPriceSource = Setting.ParcelPriceSourceType.Order, ParcelPriceRound = true }))
            {
                // With the order as price source and rounding on, 1999.5 is declared as 2000.
                Assert.Equal(2000m, new Parcel().GetPrice(1999.5m, db));
            }
        }

        [Fact]
        public void FinalInvoiceDeductsTaxDocumentsNotCredited()
        {
            using (var db = new TestContext(new Setting()))
            {
                var sell = SellWith(db, Item(db, SellItemType.Product, 1000));
                var taxPrefix = new InvoicePrefix { Id = "DD", Type = InvoiceType.Tax, Length = 3 };
                // Local helper that adds a one-line document of the given value to the sell's
                // invoices; source links a credit note to the document it credits.
                Invoice Document(int id, InvoicePrefix prefix, decimal value, Invoice source = null)
                {
                    var document = new Invoice { Id = id, Prefix = prefix, Source = source };
                    document.ItemCollection.Add(new InvoiceItem { Price = value, Quantity = 1 });
                    sell.InvoiceCollection.Add(document);
                    return document;
                }
                Document(1, taxPrefix, 300);
                var credited = Document(2, taxPrefix, 100);
                // This credit note's Source is tax document 2, which marks that document as
                // credited.
                Document(1, new InvoicePrefix { Id = "DB", Type = InvoiceType.Credit }, -100, credited);

                var invoice = new InvoiceFactory().CreateBySell(8, new InvoicePrefix { Id = "FV", Type = InvoiceType.Invoice }, sell, db);

                // Only the 300 tax document is deducted. Document 2 is skipped because the credit
                // note points at it, and the credit note gets no line of its own.
                Assert.Equal(new[] { 1000m, -300m }, invoice.ItemCollection.Select(x => x.Price));
                // The deduction title ends with the prefix DD and the id 1, padded to the prefix
                // length of 3.
                Assert.Equal("Odpočet daňového dokladu DD001", invoice.ItemCollection.Last().Title);
            }
        }
    }
}
