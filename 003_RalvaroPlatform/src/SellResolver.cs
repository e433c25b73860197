/*
 * Matches an incoming payment to the sale it pays for. Bank payments need a variable symbol; they
 * are first offered to the cash-on-delivery resolver and, if that finds nothing, matched against
 * sales open to payment by that symbol. Auction-integration payments are matched by customer among
 * sales open to import. Each path returns null when it finds no match.
 */
using Ralvaro.Platform.Database;
using System.Data.Entity;
using System.Linq;

namespace Ralvaro.Platform
{
    internal class SellResolver
    {
        private readonly Context DB;
        private readonly CashOnDeliverySellResolver CashOnDeliverySellResolver;

        public SellResolver(Context DB)
        {
            this.DB = DB;
            CashOnDeliverySellResolver = new CashOnDeliverySellResolver(DB);
        }

        /// <summary>
        /// Dispatches on the runtime payment type; any other payment type yields null.
        /// </summary>
        public Sell Resolve(Payment payment)
        {
            if (payment is BankPayment)
            {
                return Resolve((BankPayment)payment);
            }
            else if (payment is IntegrationAukroPayment)
            {
                return Resolve((IntegrationAukroPayment)payment);
            }
            return null;
        }

        public Sell Resolve(BankPayment Payment)
        {
            // An empty variable symbol ends matching at once, before the cash-on-delivery check
            // runs.
            if (string.IsNullOrEmpty(Payment.Variab))
            {
                return null;
            }

            var query = new SellQuery { Sender = Payment.FromName, Amount = Payment.Amount, VariableSymbol = Payment.Variab, Message = Payment.Message };
            var models = CashOnDeliverySellResolver.Resolve(query);
            // A non-null cash-on-delivery match takes priority over the symbol match.
            if (models != null)
            {
                return models;
            }

            return MatchPrePay(Payment);
        }

        public Sell Resolve(IntegrationAukroPayment Payment)
        {
            // A single candidate is returned without comparing amounts; with several, the first in
            // query order whose AmountToPay covers the payment wins, and no candidates or no
            // covering sale gives null.
            var sells = DB.Sell.Where(x => x.Status.ImportAllow && x.Customer.Id == Payment.IntegrationAukroCustomer.Customer.Id).ToList();
            if (sells.Count == 1)
            {
                return sells.First();
            }

            foreach (var sell in sells)
            {
                if (sell.AmountToPay >= Payment.Amount)
                {
                    return sell;
                }
            }

            return null;
        }

        private Sell MatchPrePay(BankPayment Payment)
        {
            var sells = DB.Sell.Where(x => x.Status.PaymentAllow && x.Variab != string.Empty && x.Variab == Payment.Variab).ToList();
            if (sells.Count == 1)
            {
                return sells.First();
            }

            foreach (var sell in sells)
            {
                // Several sales sharing a symbol are told apart by the message: its spaces are
                // stripped and case is ignored, so username "shop12" matches the message "Order
                // SHOP 12". Only the customer's first integration account is compared.
                if (sell.Customer != null && sell.Customer.IntegrationAukroCustomerCollection.Any() && Payment.Message != null && Payment.Message.Replace(" ", "").ToLower().Contains(sell.Customer.IntegrationAukroCustomerCollection.First().Username.ToLower()))
                {
                    return sell;
                }
            }

            return null;
        }
    }
}
