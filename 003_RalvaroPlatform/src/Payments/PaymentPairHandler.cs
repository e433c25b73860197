using Ralvaro.Platform.Database;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Pairs bank payments with the order whose variable symbol they carry. Changes are left to the
    /// caller to save.
    /// </summary>
    public class PaymentPairHandler
    {
        private readonly Context context;

        public PaymentPairHandler(Context context)
        {
            this.context = context;
        }

        /// <summary>
        /// A payment already paired stays as it is; one without a symbol, or whose symbol names no
        /// order or several, fails.
        /// </summary>
        public PaymentPairResult Execute(IEnumerable<Payment> payments)
        {
            var result = new PaymentPairResult();
            foreach (var payment in payments.Where(x => x.IdOrder == null))
            {
                var variab = (payment as BankPayment)?.Variab;
                var orders = string.IsNullOrEmpty(variab) ? new List<Sell>() : context.Sell.Where(x => x.Variab == variab).Take(2).ToList();
                if (orders.Count == 1)
                {
                    payment.Pair(orders[0], context);
                }
                else
                {
                    result.FailedPayments.Add(payment);
                }
            }
            return result;
        }
    }

    public class PaymentPairResult
    {
        public IList<Payment> FailedPayments { get; } = new List<Payment>();
    }
}
