/*
 * Payment details that CashOnDeliverySellResolver.Resolve compares with sells by sender, symbol,
 * amount and message.
 */
namespace Ralvaro.Platform
{
    public class SellQuery
    {
        public string Sender { get; set; }
        public decimal Amount { get; set; }
        public string VariableSymbol { get; set; }
        public string Message { get; set; }
    }
}
