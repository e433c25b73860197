/*
 * Maps product_parameter_option, one allowed value of at most 255 characters, empty by default and
 * optionally tied to a marketplace option.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("product_parameter_option")]
    public class ProductParameterOption
    {
        public int Id { get; set; }

        [StringLength(255)]
        public string Value { get; set; } = string.Empty;

        public virtual IntegrationAukroParameterOption IntegrationAukroParameterOption { get; set; }
    }
}
