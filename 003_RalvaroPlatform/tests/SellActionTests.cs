/*
 * Integration tests of SellActionCollectionCommandHandler, which takes a map from sell actions to
 * their orders and returns per-order errors and the ids of the log rows it wrote. Run sets up an
 * order, a rule and its cache row with raw SQL on one open connection, and hands the loaded
 * entities to a test body. Afterwards it deletes those rows and every log row newer than the
 * highest id seen at the start. The tests cover a repeated run, a failing mail step that leaves
 * the other steps in place, and a failing save that undoes the whole rule.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Xunit;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Tests
{
    /// <summary>
    /// Needs the database. The handler commits its own transaction per order, so each test removes
    /// the rows it made.
    /// </summary>
    public class SellActionTests
    {
        /// <summary>
        /// CAST AS SIGNED yields a 64-bit value, so the query reads long and narrows it to int.
        /// Single throws unless exactly one row comes back.
        /// </summary>
        static int Scalar(Context db, string sql, params object[] values)
        {
            return (int)db.Database.SqlQuery<long>(sql, values).Single();
        }

        /// <summary>
        /// LAST_INSERT_ID is per connection, so this returns the new row's id only while the
        /// connection opened in Run stays open.
        /// </summary>
        static int Insert(Context db, string sql)
        {
            db.Database.ExecuteSqlCommand(sql);
            return Scalar(db, "SELECT CAST(LAST_INSERT_ID() AS SIGNED)");
        }

        // An open order with one item, a rule that makes an invoice, confirms the order and maybe
        // mails, and the cache row that puts the rule on the order.
        static void Run(Action<Context, SellActionCollectionCommandHandler, SellAction, Sell> test, bool mail = false)
        {
            using (var db = new TestContext())
            {
                // One connection for all commands, so LAST_INSERT_ID reads this session's rows.
                db.Database.Connection.Open();
                // Log ids above this mark are the ones the test wrote, and the finally block
                // deletes them. COALESCE gives 0 on an empty log table.
                int lastLog = Scalar(db, "SELECT CAST(COALESCE(MAX(Id), 0) AS SIGNED) FROM log"), sellId = 0, actionId = 0;
                try
                {
                    // The order starts in status 1 with one item of 1 x 1500, which is the invoice
                    // value the first test expects.
                    sellId = Insert(db, "INSERT INTO sell (DateCreated, DateChanged, IdStatus, IdPayment, DeliveryTypeId, Email) VALUES (CURDATE(), NOW(), 1, 1, 1, '')");
                    db.Database.ExecuteSqlCommand("INSERT INTO sell_item (IdSell, Type, Title, Price, Quantity, Date, Sequence) VALUES (@p0, 2, 'Kolo', 1500, 1, CURDATE(), 0)", sellId);
                    // The rule row's generated id is reused as the sell_action id, tying the
                    // action to its rule.
                    actionId = Insert(db, "INSERT INTO sell_action_rule (HasInvoiceWithPrefixId) VALUES (NULL)");
                    if (mail)
                    {
                        // The mail template and its e-mail row take the action id plus 100000, and
                        // the cleanup recomputes the same value.
                        db.Database.ExecuteSqlCommand("INSERT INTO template (Id, Scope, Title, Content, HasDateRange) VALUES (@p0, 'sell', 'Potvrzení', 'Objednávka [id]', 0)", actionId + 100000);
                        db.Database.ExecuteSqlCommand("INSERT INTO template_email (Id, Subject, HTML, Sequence) VALUES (@p0, 'Potvrzení', 0, 0)", actionId + 100000);
                    }
                    // The action makes an invoice with prefix FV and sets status 2. It mails only
                    // when a template id is given; otherwise SendMailTemplateId is NULL.
                    db.Database.ExecuteSqlCommand("INSERT INTO sell_action (Id, Automatic, CreateInvoicePrefixId, CreateInvoiceCashPayment, ChangeStatusId, CreateParcel, SendMailTemplateId) VALUES (@p0, 0, 'FV', 0, 2, 0, @p1)", actionId, mail ? (object)(actionId + 100000) : DBNull.Value);
                    // This cache row is what offers the rule for this order.
                    db.Database.ExecuteSqlCommand("INSERT INTO cache_sell_action (ActionRuleId, SellId) VALUES (@p0, @p1)", actionId, sellId);
                    // Entities are loaded after the inserts, through the same context the handler
                    // uses.
                    test(db, new SellActionCollectionCommandHandler(db), db.SellAction.Find(actionId), db.Sell.Find(sellId));
                }
                finally
                {
                    // The flag is static, so it is cleared here to keep a value set during one
                    // test from reaching the next.
                    Context.SuspendExecutionStrategy = false;
                    // Cleanup runs even when the test fails, and ids still 0 after a failed insert
                    // match no row.
                    db.Database.ExecuteSqlCommand("DELETE FROM invoice WHERE IdOrder = @p0; DELETE FROM sell_action WHERE Id = @p1; DELETE FROM sell_action_rule WHERE ActionId = @p1; " +
                        "DELETE FROM template_email WHERE Id = @p1 + 100000; DELETE FROM template WHERE Id = @p1 + 100000; DELETE FROM sell WHERE Id = @p0; DELETE FROM log WHERE Id > @p2", sellId, actionId, lastLog);
                }
            }
        }

        /// <summary>
        /// The handler takes several actions, each with several orders; this wraps one of each.
        /// </summary>
        static Dictionary<SellAction, IEnumerable<Sell>> Command(SellAction action, Sell sell)
        {
            return new Dictionary<SellAction, IEnumerable<Sell>> { { action, new[] { sell } } };
        }

        [Fact]
        public void RuleRunsOncePerOrderAndLogsEachRun()
        {
            Run((db, handler, action, sell) =>
            {
                // Runs the same action twice on the same order.
                var result = handler.Execute(Command(action, sell));
                var again = handler.Execute(Command(action, sell));

                // Single also proves the second run made no second invoice.
                var invoice = db.Invoice.Single(x => x.IdOrder == sell.Id);
                Assert.Equal("FV", invoice.IdPrefix);
                Assert.Equal(1500, invoice.Value);
                // AsNoTracking reads the status from the database rather than from the entity
                // loaded before the run.
                Assert.Equal(2, db.Sell.AsNoTracking().Single(x => x.Id == sell.Id).IdStatus);
                Assert.Empty(result.ErrorCollection);
                // The second run finds the rule claimed and does nothing, yet still logs the rule.
                Assert.Equal(new[] { $"{action.Id}:{sell.Id}", $"{action.Id}:{sell.Id}" }, result.LogIdCollection.Concat(again.LogIdCollection).Select(x => db.Log.Find(x).Content));
            });
        }

        [Fact]
        public void MailFailureIsReportedPerOrderAndKeepsTheRest()
        {
            Run((db, handler, action, sell) =>
            {
                var result = handler.Execute(Command(action, sell));

                // The error list is keyed by order, and only the mail step is reported for it.
                Assert.Equal(new[] { SellActionErrorType.SendMail }, result.ErrorCollection[sell]);
                // The invoice made before the mail step stays saved despite the error.
                Assert.Single(db.Invoice.Where(x => x.IdOrder == sell.Id));
                Assert.Single(result.LogIdCollection);
                // The failure is also written as an exception log row whose content holds a
                // Message element.
                Assert.Contains(db.Log.AsNoTracking(), x => x.Type == LogType.Exception && x.Content.Contains("<Message>"));
            }, mail: true);
        }

        [Fact]
        public void FailingStepRollsTheRuleBackAndRethrows()
        {
            Run((db, handler, action, sell) =>
            {
                // Too long for the model, so saving the invoice fails inside the rule.
                sell.InvName = new string('x', 51);

                // The exception leaves the handler instead of becoming an entry of
                // ErrorCollection.
                Assert.ThrowsAny<Exception>(() => handler.Execute(Command(action, sell)));

                // The invoice insert was undone along with the rest of the rule.
                Assert.False(db.Invoice.AsNoTracking().Any(x => x.IdOrder == sell.Id));
                // The claim on the rule is undone with the rest, so the rule can run again.
                Assert.Equal(1, Scalar(db, "SELECT CAST(COUNT(*) AS SIGNED) FROM cache_sell_action WHERE SellId = @p0", sell.Id));
            });
        }
    }
}
