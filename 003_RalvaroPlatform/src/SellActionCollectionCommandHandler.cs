/*
 * Runs configured sell actions against batches of sells and gathers what they produce. Execute
 * takes each action with its sells, calls ExecuteAction for each pair, and collects print
 * requests, mail-send errors and one log id per action. ExecuteAction claims the action/sell pair
 * by deleting its cache_sell_action row inside a database transaction. If it wins the claim, it
 * applies the action's effects: invoices or tax invoices, cash payments, status, flag and parcel.
 * Queued mails are sent only after that transaction has ended, so a failed mail never rolls back
 * the records the action created.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Factories;
using Ralvaro.Platform.Messaging;
using System;
using System.Collections.Generic;
using System.Linq;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform
{
    public class SellActionCollectionCommandHandler
    {
        /// <summary>
        /// Shared by every step and passed to the factories, helpers, mailer and logger, so they
        /// all work in the same unit of work.
        /// </summary>
        private readonly Context context;

        private readonly CashPaymentFactory cashPaymentFactory;
        private readonly InvoiceFactory invoiceFactory;
        private readonly ParcelFactory parcelFactory;

        public SellActionCollectionCommandHandler(Context context)
        {
            this.context = context;

            cashPaymentFactory = new CashPaymentFactory();
            invoiceFactory = new InvoiceFactory();
            parcelFactory = new ParcelFactory();
        }

        /// <summary>
        /// Each key is an action and its value is the sells it applies to. An exception from
        /// ExecuteAction ends the whole call, so the remaining sells and actions are not processed.
        /// </summary>
        public SellActionCollectionResult Execute(IDictionary<SellAction, IEnumerable<Sell>> command)
        {
            var result = new SellActionCollectionResult();

            foreach (var actionSells in command)
            {
                foreach (var sell in actionSells.Value)
                {
                    var actionResult = ExecuteAction(actionSells.Key, sell);

                    if (actionResult.MailRequestCollection.Any())
                    {
                        // One mailer is opened per sell and disposed after that sell's mails,
                        // whether or not any of them fail.
                        using (var mailer = MailHandler.GetInstance(context))
                        {
                            foreach (var mailRequest in actionResult.MailRequestCollection)
                            {
                                try
                                {
                                    // The tuple items are the address, the exported sell and the
                                    // template, in the order EnqueueSendMail builds them.
                                    mailer.Execute(mailRequest.Item1, mailRequest.Item2, mailRequest.Item3, actionSells.Key);
                                    context.SaveChanges();

                                    System.Threading.Thread.Sleep(1000);
                                }
                                catch (Exception ex)
                                {
                                    // A sell gets at most one SendMail error entry, however many
                                    // of its mails fail.
                                    if (!result.ErrorCollection.ContainsKey(sell))
                                    {
                                        result.ErrorCollection[sell] = new List<SellActionErrorType>();
                                    }
                                    if (!result.ErrorCollection[sell].Contains(SellActionErrorType.SendMail))
                                    {
                                        result.ErrorCollection[sell].Add(SellActionErrorType.SendMail);
                                    }

                                    Logger.LogException(ex, context);
                                }
                            }
                        }
                    }

                    foreach (var printRequest in actionResult.PrintRequestCollection)
                    {
                        result.PrintRequestCollection.Add(printRequest);
                    }
                }

                // Writes one log entry per action, after all its sells are handled. For action 5
                // with sells 10 and 11 the text is "5:10,11".
                var logId = Logger.Log(LogType.SellAction, string.Format
                    (
                        "{0}:{1}",
                        actionSells.Key.Id,
                        string.Join(",", actionSells.Value.Select(x => x.Id.ToString()))
                    ), context);

                result.LogIdCollection.Add(logId);
            }

            return result;
        }

        private SellActionResult ExecuteAction(SellAction action, Sell sell)
        {
            var result = new SellActionResult();

            //Zajistime atomicky pristup i s pomoci DB (cache tabulka) a to i pokud
            //by aplikaci tvorilo vice serveru
            Context.SuspendExecutionStrategy = true;
            // The cache row delete, the effects and the commit all happen in this one transaction,
            // so if any effect fails, the claim and every effect are undone together.
            using (var transaction = context.Database.BeginTransaction())
            {
                //Smazani mustek v cache tabulce, je-li prazdna pak posledni AJAX request
                //vrati 0 radku protoze ostatni command handleri jiz akci provedli
                var count = context.Database.ExecuteSqlCommand("DELETE FROM cache_sell_action WHERE ActionRuleId = @p0 AND SellId = @p1;", action.Id, sell.Id);
                // A count of 0 means this pair was already claimed. The method then does nothing
                // and returns an empty result.
                if (count > 0)
                {
                    try
                    {
                        if (action.CreateInvoicePrefix is not null)
                        {
                            if (action.CreateInvoicePrefix.Type != InvoiceType.Tax)
                            {
                                CreateInvoice(action, sell, result);
                            }
                            else
                            {
                                CreateTaxInvoices(action, sell, result);
                            }
                        }
                        else
                        {
                            // This branch runs only when no invoice prefix is set. Because of the
                            // else-if below, a mail template is not queued here when cash payments
                            // are enabled.
                            if (action.CreateInvoiceCashPayment)
                            {
                                //Nutno zjistit, zda uz nema uhrazeno (nejakou cast)
                                var invoiceCollectionForCashPayment = sell.InvoiceCollection.Where(x => x.Prefix.Type == InvoiceType.Invoice && x.PaymentCollection.Sum(p => p.Amount) < x.Value );
                                
                                // Example: an invoice of 1000 with 400 already paid qualifies,
                                // while a fully paid one of 1000 is skipped.
                                foreach (var invoice in invoiceCollectionForCashPayment)
                                {
                                    CreateInvoiceCashPayment(action, invoice, result);
                                }
                            }
                            else if(action.SendMailTemplate is not null)
                            {
                                EnqueueSendMail(action, sell, result);
                            }
                        }

                        // The status, flag and parcel steps run regardless of which invoice or
                        // mail branch ran above.
                        if (action.ChangeStatus is not null)
                        {
                            sell.Status = action.ChangeStatus;
                            context.SaveChanges();
                        }

                        if (action.Setflag is not null)
                        {
                            context.SetSellFlag(sell.Id, action.Setflag);
                        }

                        if (action.CreateParcel)
                        {
                            var parcel = parcelFactory.Create(sell, context);
                            context.Parcel.Add(parcel);
                            context.SaveChanges();
                        }

                        transaction.Commit();
                    }
                    catch (Exception ex)
                    {
                        transaction.Rollback();
                        Logger.LogException(ex, context);
                        // Rethrowing after rollback passes the failure up to Execute, which stops
                        // processing.
                        throw;
                    }
                }
            }
            Context.SuspendExecutionStrategy = false;
            return result;
        }

        private void CreateInvoice(SellAction action, Sell sell, SellActionResult result)
        {
            // The number is reserved before the invoice is built, and the helper's own changes are
            // saved only after the invoice row is saved.
            var identifier = InvoiceNumberHelper.ReserveIdentifier(action.CreateInvoicePrefixId, context);
            var invoice = invoiceFactory.CreateBySell(identifier, action.CreateInvoicePrefix, sell, context);
            context.Invoice.Add(invoice);
            context.SaveChanges();
            
            InvoiceNumberHelper.SaveChanges(context);
            
            // The print request is queued only when a template id is set, and it refers to the
            // invoice that was just created.
            if (action.PrintInvoiceTemplateId is not null)
            {
                result.PrintRequestCollection.Add(new Tuple<IExportable, DocumentTemplate> (invoice, action.PrintInvoiceTemplate));
            }

            if (action.SendMailTemplate is not null)
            {
                EnqueueSendMail(action, sell, result);
            }

            // A zero-value invoice gets no cash payment, and neither does a negative one.
            if (action.CreateInvoiceCashPayment && invoice.Value > 0)
            {
                CreateInvoiceCashPayment(action, invoice, result);
            }
        }

        private void CreateTaxInvoices(SellAction action, Sell sell, SellActionResult result)
        {
            // ToList takes the payments before the loop adds tax invoices to the context. The loop
            // creates one tax invoice per payment, each with its own reserved number.
            foreach (var payment in sell.GetPaymentsWithoutTaxInvoice().ToList())
            {
                var identifier = InvoiceNumberHelper.ReserveIdentifier(action.CreateInvoicePrefix.Id, context);
                var taxInvoice = invoiceFactory.CreateTaxInvoice(identifier, action.CreateInvoicePrefix, sell, payment, context);
                context.Invoice.Add(taxInvoice);
                context.SaveChanges();
                
                InvoiceNumberHelper.SaveChanges(context);
            }

            // The mail is queued once per sell, even when there were no payments and no tax
            // invoice was created.
            if (action.SendMailTemplate is not null)
            {
                EnqueueSendMail(action, sell, result);
            }
        }

        private void CreateInvoiceCashPayment(SellAction action, Invoice invoice, SellActionResult result)
        {
            // The payment is saved at once, so a print request built from it refers to a stored
            // record.
            var cashPayment = cashPaymentFactory.Create(invoice, context);
            context.Payment.Add(cashPayment);
            context.SaveChanges();

            if (action.PrintInvoiceCashPaymentTemplateId.HasValue)
            {
                result.PrintRequestCollection.Add(new Tuple<IExportable, DocumentTemplate>(cashPayment, action.PrintInvoiceCashPaymentTemplate));
            }
        }

        private void EnqueueSendMail(SellAction action, Sell sell, SellActionResult result)
        {
            result.MailRequestCollection.Add(new Tuple<string, IExportable, TemplateEmail>
                (
                string.IsNullOrEmpty(action.SendMailAddress) ? sell.Email : action.SendMailAddress,
                sell,
                action.SendMailTemplate
                ));
        }
    }
}
