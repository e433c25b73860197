using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// A product's value of a parameter: free text in Value or a chosen option.
    /// </summary>
    [Table("product_parameter_value")]
    public class ProductParameterValue : IExportable
    {
        public int Id { get; set; }

        public int ParameterId { get; set; }

        public int? ProductId { get; set; }

        public int? OptionId { get; set; }

        [StringLength(255)]
        public string Value { get; set; } = string.Empty;

        public virtual ProductParameter ProductParameter { get; set; }

        [ForeignKey("ProductId")]
        public virtual Product Product { get; set; }

        [ForeignKey("OptionId")]
        public virtual ProductParameterOption ProductParameterOption { get; set; }

        /// <summary>
        /// Templates read the value through their attribute reader, so these return null.
        /// </summary>
        public string GetAttribute(string Name)
        {
            return null;
        }

        public object GetRelatedObject(string Name)
        {
            return null;
        }

        public List<IExportable> GetRelatedObjects(string Name, Model.Context DB)
        {
            return null;
        }

        public object GetValue(string Name)
        {
            return null;
        }
    }
}
