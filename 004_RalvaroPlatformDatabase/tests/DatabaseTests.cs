/*
 * Integration tests of the platform context and its SQL schema. They cover the EF mapping of every
 * DbSet, inserting and deleting a linked graph, and the columns and filters of the grid views.
 * They also check the stock and sell-action views, the marketplace and shop procedures, and the
 * merge and report procedures. The helpers Insert, Product and Sell add rows with raw SQL and
 * return their ids. The tests that write run inside a transaction disposed without commit, and the
 * two tests without one only read.
 */
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Linq;
using MySql.Data.MySqlClient;
using Ralvaro.Model;
using Xunit;

namespace Ralvaro.Platform.Database.Tests
{
    /// <summary>
    /// Needs the MariaDB of .ci/db with the schema of 004_RalvaroPlatformDatabase/sql loaded; the
    /// rows a test adds go in a transaction that is rolled back.
    /// </summary>
    public class DatabaseTests
    {
        /// <summary>
        /// Receives the rows of proc_get_product_report; SqlQuery fills these properties by column
        /// name.
        /// </summary>
        class ProductReportEntry
        {
            public int Id { get; set; }
            public int QuantityBuy { get; set; }
            public int QuantitySell { get; set; }
        }

        /// <summary>
        /// Returns the generated id through LAST_INSERT_ID, which is per connection. This works
        /// because the open transaction keeps the context on one connection.
        /// </summary>
        static int Insert(Context db, string sql, params object[] values)
        {
            db.Database.ExecuteSqlCommand(sql, values);
            return (int)db.Database.SqlQuery<long>("SELECT CAST(LAST_INSERT_ID() AS SIGNED)").Single();
        }

        /// <summary>
        /// The WHERE on DUAL makes the INSERT ... SELECT add no buy row when stock is 0 or less. So
        /// stock 5 gives one purchase of 5, and stock 0 gives a product with nothing bought.
        /// </summary>
        static int Product(Context db, int stock)
        {
            var id = Insert(db, "INSERT INTO product (Enabled, QuantityOptimal) VALUES (1, 0)");
            db.Database.ExecuteSqlCommand("INSERT INTO buy_item (IdProduct, Quantity, Date, Price, Sequence) SELECT @p0, @p1, CURDATE(), 10, 0 FROM DUAL WHERE @p1 > 0", id, stock);
            return id;
        }

        /// <summary>
        /// Adds an order with the given status and one product item of the given quantity at price
        /// 100, and returns the order id.
        /// </summary>
        static int Sell(Context db, short status, int product, int quantity)
        {
            var sell = Insert(db, "INSERT INTO sell (DateCreated, IdStatus, IdPayment, DeliveryTypeId) VALUES (CURDATE(), @p0, 1, 1)", status);
            db.Database.ExecuteSqlCommand("INSERT INTO sell_item (IdProduct, IdSell, Type, Title, Price, Quantity, Date, Sequence) VALUES (@p0, @p1, 2, 'Kolo', 100, @p2, CURDATE(), 0)", product, sell, quantity);
            return sell;
        }

        [Fact]
        public void EveryDbSetQueriesItsTableOrView()
        {
            using (var db = new TestContext())
            {
                // Finds every public DbSet<> property of Context by reflection, so new sets are
                // covered without editing the test.
                foreach (var property in typeof(Context).GetProperties().Where(x => x.PropertyType.IsGenericType && x.PropertyType.GetGenericTypeDefinition() == typeof(DbSet<>)))
                {
                    var set = (IQueryable)property.GetValue(db);
                    // The set is known only as IQueryable, so Queryable.Take is bound to its
                    // element type at run time. Enumerating the result sends a one-row query,
                    // which fails if a mapped table or column is absent.
                    var take = typeof(Queryable).GetMethods().First(x => x.Name == "Take").MakeGenericMethod(set.ElementType);
                    foreach (var _ in (IEnumerable<object>)take.Invoke(null, new object[] { set, 1 })) { }
                }
                // The schema is expected to hold exactly one settings row, whose configuration is
                // an empty JSON object.
                Assert.Equal(1, db.Setting.Count());
                Assert.Equal("{}", db.Setting.Single().IntegrationAukroConfiguration);
            }
        }

        [Fact]
        public void CustomerProductAndSellWithItemAndCashPaymentAreInsertedAndDeletedThroughEf()
        {
            using (var db = new TestContext())
            using (db.Database.BeginTransaction())
            {
                // The diacritics in the company name check the round trip through utf8mb4 up to
                // the view read below.
                var customer = new Customer { InvCompany = "Žluťoučký kůň s.r.o.", Email = "kun@example.cz" };
                var product = new Product { Enabled = true, Code = "KOLO" };
                var sell = new Sell { IdStatus = 1, IdPayment = 1, DeliveryTypeId = 1, Customer = customer, InvCompany = customer.InvCompany };
                sell.ItemCollection.Add(new SellItem { Type = SellItemType.Product, Title = "Kolo", Price = 100, QuantityWithoutUnit = 2, Product = product });
                var payment = new CashPayment { Amount = 200, Date = DateTime.Now, Sell = sell, Customer = customer };
                db.Customer.Add(customer);
                db.Sell.Add(sell);
                db.Payment.Add(payment);
                // One SaveChanges inserts the whole graph, and EF sets the foreign keys from the
                // navigation properties.
                db.SaveChanges();

                // Raw SQL reads the stored keys back without going through the change tracker.
                Assert.Equal(sell.Id, db.Database.SqlQuery<int>("SELECT IdSell FROM sell_item WHERE IdProduct = @p0", product.Id).Single());
                Assert.Equal(payment.Id, db.Database.SqlQuery<int>("SELECT p.Id FROM payment p JOIN cash_payment c ON c.Id = p.Id WHERE p.IdOrder = @p0", sell.Id).Single());
                // view_sell shows the order's company in its Customer column.
                Assert.Equal("Žluťoučký kůň s.r.o.", db.Database.SqlQuery<string>("SELECT Customer FROM view_sell WHERE Id = @p0", sell.Id).Single());

                // Removes every row the test inserted. The query after SaveChanges sums the counts
                // for four of them, so 0 means those are gone.
                db.Payment.Remove(payment);
                db.SellItem.Remove(sell.ItemCollection.Single());
                db.Sell.Remove(sell);
                db.Product.Remove(product);
                db.Customer.Remove(customer);
                db.SaveChanges();

                Assert.Equal(0, db.Database.SqlQuery<long>("SELECT (SELECT COUNT(*) FROM payment WHERE Id = @p0) + (SELECT COUNT(*) FROM sell WHERE Id = @p1) + (SELECT COUNT(*) FROM product WHERE Id = @p2) + (SELECT COUNT(*) FROM customer WHERE Id = @p3)",
                    payment.Id, sell.Id, product.Id, customer.Id).Single());
            }
        }

        /// <summary>
        /// Every Header of a main-window view is a column of its SQL view, and the grids read them with
        /// the filters the search panels and the archive constraint build.
        /// </summary>
        [Fact]
        public void EveryViewColumnHeaderIsAColumnOfItsViewAndTheSearchesRun()
        {
            using (var db = new TestContext())
            {
                // Takes the columns of printable views, leaving out the Availability header. The
                // count of 15 distinct views fails when a printable view is added or removed.
                var columns = db.ViewColumn.Where(x => x.View.AllowPrint && x.Header != "Availability").ToList();
                Assert.Equal(15, columns.Select(x => x.IdView).Distinct().Count());
                using (var connection = new MySqlConnection(TestContext.ConnectionString))
                {
                    connection.Open();
                    foreach (var view in columns.GroupBy(x => x.IdView))
                    {
                        // A key starting with the 11-character marketplace prefix reads the
                        // integration view named after the rest of the key. Any other key reads
                        // view_ plus the key, so sell reads view_sell.
                        var source = view.Key.StartsWith("shop_aukro_") ? "view_integration_aukro_" + view.Key.Substring(11) : "view_" + view.Key;
                        // LIMIT 0 returns no rows but still gives the column list, so a header
                        // missing from the view makes the query throw. FieldCount confirms one
                        // column per header.
                        using (var reader = new MySqlCommand($"SELECT {string.Join(", ", view.Select(x => "`" + x.Header + "`"))} FROM {source} LIMIT 0", connection).ExecuteReader())
                            Assert.Equal(view.Count(), reader.FieldCount);
                    }
                }

                // Filter strings for the views with search panels. Views absent here get a null
                // filter, as TryGetValue leaves it.
                var searches = new Dictionary<string, string>
                {
                    ["product"] = "Enabled = 1 AND Id = 1 AND Title LIKE '%a%' AND SKU LIKE '%a%' AND Place LIKE '%a%' AND EXISTS (SELECT * FROM product_category AS pc WHERE pc.ProductId = view_product.Id AND pc.CategoryId IN (1)) AND EXISTS (SELECT * FROM integration_aukro_item AS i WHERE i.ProductId = view_product.Id AND i.Id = 1)",
                    ["sell"] = "IdStatus = 1 AND IdDelivery = 1 AND IdPayment = 1 AND Id = 1 AND ShopOrderCode = 1 AND Customer LIKE '%a%' AND Email LIKE '%a%' AND DateCreated >= '2024-01-01' AND EXISTS (SELECT * FROM sell_item AS si INNER JOIN integration_aukro_deal AS iad ON iad.SellItemId = si.Id INNER JOIN integration_aukro_customer AS iac ON iac.Id = iad.IntegrationAukroCustomerId WHERE si.IdSell = view_sell.Id AND iac.Username LIKE '%a%')",
                    ["shop_aukro_item"] = "IdStatus = 1 AND IdAccount = 1 AND Id = 1 AND Title LIKE '%a%' AND IntegrationAukroCategoryId IN (1,2)",
                    ["integration_aukro_offer"] = "AccountId = 1 AND Id = 1 AND Title LIKE '%a%' AND IdCategory IN (1)",
                    ["invoice"] = "LOWER(`Customer`) Like '%a%'",
                };
                foreach (var view in columns.Select(x => x.IdView).Distinct())
                {
                    searches.TryGetValue(view, out var filter);
                    // Each view is read sorted by Id. Its row count must equal the filtered total
                    // from GetViewRowCount, capped at 100.
                    var table = db.GetViewTable(view, 100, 0, "Id", false, filter);
                    Assert.Contains("Id", table.Columns.Cast<System.Data.DataColumn>().Select(x => x.ColumnName));
                    Assert.Equal(Math.Min(db.GetViewRowCount(view, filter), 100), table.Rows.Count);
                }
            }
        }

        [Fact]
        public void StockCountsBuysAndSellsAndSellActionsWaitUntilTheirFlagIsSet()
        {
            using (var db = new TestContext())
            using (db.Database.BeginTransaction())
            {
                // Buys 5 of the product, then adds an order of 2 in status 2 and an order of 1 in
                // status 5.
                var product = Product(db, 5);
                var confirmed = Sell(db, 2, product, 2);
                var sent = Sell(db, 5, product, 1);

                // Expected: stock 4 = 5 - 1, since only the status 5 order has left stock.
                // Outgoing is 2 from the confirmed order, available is 4 - 2 = 2, and nothing is
                // missing.
                var quantity = db.ProductQuantityView.AsNoTracking().Single(x => x.Id == product);
                Assert.Equal((4, 2, 2, 0, false), (quantity.StockQuantity, quantity.OutgoingQuantity, quantity.AvailableQuantity, quantity.MissingQuantity, quantity.HasError));
                // Only the confirmed order counts as ongoing for this product.
                var ongoing = db.ProductSellItemQuantityOngoingView.AsNoTracking().Single(x => x.IdProduct == product);
                Assert.Equal((confirmed, 2, true), (ongoing.IdSell, ongoing.Quantity, ongoing.Confirmed));

                // An automatic action that waits until an order carries the given flag.
                var action = Insert(db, "INSERT INTO sell_action_rule (HasInvoiceWithPrefixId) VALUES (NULL)");
                db.Database.ExecuteSqlCommand("INSERT INTO sell_action (Id, Automatic, CreateInvoiceCashPayment, CreateParcel, Setflag) VALUES (@p0, 1, 0, 0, 'vyřízeno')", action);
                Func<int[]> waiting = () =>
                {
                    // Checks that the sell_action cache has a stamp before the view is read.
                    Assert.NotEqual(Guid.Empty, db.GetCacheGuidAsync("sell_action").Result);
                    return db.SellActionUserInterfaceView.AsNoTracking().Where(x => x.ActionRuleId == action && (x.SellId == confirmed || x.SellId == sent)).Select(x => x.SellId).ToArray();
                };
                // At first only the confirmed order is offered the action, and the status 5 order
                // is not.
                Assert.Equal(new[] { confirmed }, waiting());

                // Flags both orders, the confirmed one twice, so setting a flag again must not
                // fail.
                foreach (var sell in new[] { sent, confirmed, confirmed })
                    db.SetSellFlag(sell, "vyřízeno");

                Assert.Empty(waiting());
            }
        }

        [Fact]
        public void AukroAndShopProceduresListWhatToListChangeAndCancel()
        {
            using (var db = new TestContext())
            using (db.Database.BeginTransaction())
            {
                // Buys 3 of the product, then adds an offer for account 1 linked to it.
                var product = Product(db, 3);
                var offer = Insert(db, "INSERT INTO integration_aukro_offer (Title, Length, Unit, Form, DeliveryWhoPays, DeliveryAbroad, PaymentPre, ListingType, IterationType, HasDynamicCategory, IdProduct, AccountId, PriceBuyNow) VALUES ('Kolo', 2, 0, 0, 0, 0, 0, 0, 0, 0, @p0, 1, 150)", product);
                // With no listed item yet, the offer is due for listing.
                Assert.Equal(new[] { offer }, db.GetIntegrationAukroOfferIdToListCollection(1).Result);

                // An item listed a day ago for the offer removes it from the list to publish. The
                // item itself is due for a change until its UUID is stored.
                db.Database.ExecuteSqlCommand("INSERT INTO integration_aukro_item (Id, IdAccount, OfferId, ProductId, DateStart, Title, Price, Quantity, BankPaymentEnabled, PropagationBold, PropagationHighlight, PropagationPrior, CancelRequested) VALUES (7001, 1, @p0, @p1, UTC_TIMESTAMP() - INTERVAL 1 DAY, 'Kolo', 150, 1, 0, 0, 0, 0, 0)", offer, product);
                Assert.Empty(db.GetIntegrationAukroOfferIdToListCollection(1).Result);
                var modify = db.GetIntegrationAukroItemIdToModifyCollection(1).Result.Single();
                Assert.Equal(7001, modify.Id);
                // Stores the UUID reported for item 7001, after which the item no longer needs
                // changing.
                db.SetEntityGuid("integration_aukro_item", "7001", modify.UUID).Wait();
                Assert.Empty(db.GetIntegrationAukroItemIdToModifyCollection(1).Result);
                Assert.Empty(db.GetIntegrationAukroItemIdToCancelCollection(1).Result);

                var shop = Insert(db, "INSERT INTO integration_shop (Title, Type, Version, CategoryImportEnabled, CategoryExportEnabled, ProductImportEnabled, ProductExportEnabled, SellImportEnabled, SynchronizationEnabled, SellExportType, StockImportEnabled) VALUES ('Obchod', 0, 1, 0, 0, 0, 0, 0, 1, 0, 1)");
                // The shop holds quantity 1 while 3 are available, so the expected change is 3 - 1
                // = 2.
                db.Database.ExecuteSqlCommand("INSERT INTO integration_shop_product (ShopId, Id, ProductId, Quantity, Enabled) VALUES (@p0, 'A1', @p1, 1, 1)", shop, product);
                var change = db.GetIntegrationShopProductToModifyCollection(shop).Result.Single();
                Assert.Equal(("A1", 2), (change.Id, change.QuantityChange));

                // Disabling the product makes the listed item due for cancelling.
                db.Database.ExecuteSqlCommand("UPDATE product SET Enabled = 0 WHERE Id = @p0", product);
                Assert.Equal(new[] { 7001L }, db.GetIntegrationAukroItemIdToCancelCollection(1).Result);
            }
        }

        [Fact]
        public void MergesMoveItemsToTheTargetAndTheReportCountsTheRange()
        {
            using (var db = new TestContext())
            using (db.Database.BeginTransaction())
            {
                // kept is bought 4 times and merged never. The target order in status 5 has 1 of
                // kept, and the source order in status 1 has 2 of merged.
                var kept = Product(db, 4);
                var merged = Product(db, 0);
                var target = Sell(db, 5, kept, 1);
                var source = Sell(db, 1, merged, 2);

                // Merges the source order into the target, then the merged product into kept, and
                // the items follow each merge.
                db.Database.ExecuteSqlCommand("CALL proc_merge_sell(@p0, @p1)", source, target);
                db.Database.ExecuteSqlCommand("CALL proc_merge_product(@p0, @p1)", merged, kept);

                // Both items now belong to the target order and point at kept.
                Assert.Equal(new[] { kept, kept }, db.Database.SqlQuery<int>("SELECT IdProduct FROM sell_item WHERE IdSell = @p0", target).ToArray());
                // A zero count shows that the source order and the merged product are both
                // deleted.
                Assert.Equal(0, db.Database.SqlQuery<long>("SELECT COUNT(*) FROM sell s, product p WHERE s.Id = @p0 OR p.Id = @p1", source, merged).Single());
                // Merging from an order that no longer exists raises a MySqlException.
                Assert.Throws<MySqlException>(() => db.Database.ExecuteSqlCommand("CALL proc_merge_sell(@p0, @p1)", target, source));

                // The range runs from yesterday to today, so it covers the rows made today.
                var report = db.Database.SqlQuery<ProductReportEntry>("CALL proc_get_product_report(@FromDate, @ToDate)",
                    new MySqlParameter("@FromDate", DateTime.Today.AddDays(-1)), new MySqlParameter("@ToDate", DateTime.Today)).Single();
                // Expected for kept: 4 bought, and 3 sold as 1 from the target's own item plus 2
                // moved from the source.
                Assert.Equal((kept, 4, 3), (report.Id, report.QuantityBuy, report.QuantitySell));
            }
        }
    }
}
