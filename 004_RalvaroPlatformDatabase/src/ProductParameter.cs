/*
 * Maps product_parameter with a generated Id. ProductId and CategoryId are nullable, and a
 * marketplace parameter can be linked through IntegrationAukroParameterId. OptionCollection lists
 * the choices, and ValueCollection holds the values products give the parameter.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// A parameter of one product, of one category, or global when it has neither.
    /// </summary>
    [Table("product_parameter")]
    public class ProductParameter
    {
        /// <summary>
        /// Both collections start empty, so items can be added to a new parameter before it is
        /// saved or loaded.
        /// </summary>
        public ProductParameter()
        {
            OptionCollection = new HashSet<ProductParameterOption>();
            ValueCollection = new HashSet<ProductParameterValue>();
        }

        public int Id { get; set; }

        public int? ProductId { get; set; }

        public int? CategoryId { get; set; }

        public int? IntegrationAukroParameterId { get; set; }

        /// <summary>
        /// Defaults to empty text, so a new parameter has a name of at most 255 characters even
        /// when none is assigned.
        /// </summary>
        [StringLength(255)]
        public string Name { get; set; } = string.Empty;

        public virtual Product Product { get; set; }

        [ForeignKey("CategoryId")]
        public virtual Category Category { get; set; }

        [ForeignKey("IntegrationAukroParameterId")]
        public virtual IntegrationAukroParameter IntegrationAukroParameter { get; set; }

        public virtual HashSet<ProductParameterOption> OptionCollection { get; set; }

        public virtual HashSet<ProductParameterValue> ValueCollection { get; set; }
    }
}
