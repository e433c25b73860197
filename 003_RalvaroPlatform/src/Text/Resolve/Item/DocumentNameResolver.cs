using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Factories;

namespace Ralvaro.Platform.Text.Resolve.Item
{
    /// <summary>
    /// Name of a rendered document without extension.
    /// </summary>
    public class DocumentNameResolver
    {
        /// <summary>
        /// Invoices are named by their invoice number; anything else uses OutputTitle, or Title when
        /// OutputTitle is empty.
        /// </summary>
        public string Resolve(IExportable entity, DocumentTemplate template)
        {
            if (entity is Invoice)
            {
                return new InvoiceNumberFactory().Create((Invoice)entity);
            }

            return !string.IsNullOrEmpty(template.OutputTitle) ? template.OutputTitle : template.Title;
        }
    }
}
