/*
 * Formats invoice numbers as the prefix id followed by the id zero-padded to Prefix.Length digits,
 * e.g. 42 at length 5 gives 00042.
 */
namespace Ralvaro.Platform.Database.Factories
{
    public class InvoiceNumberFactory
    {
        public string Create(Invoice invoice)
        {
            return invoice.Prefix.Id + invoice.Id.ToString(string.Format("D{0}", invoice.Prefix.Length));
        }
    }
}
