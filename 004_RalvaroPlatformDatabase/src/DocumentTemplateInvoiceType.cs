/*
 * Three invoice kinds, numbered implicitly 0 to 2 in declaration order.
 */
namespace Ralvaro.Platform.Database
{
    public enum DocumentTemplateInvoiceType
    {
        Proforma,
        Credit,
        Tax
    }
}
