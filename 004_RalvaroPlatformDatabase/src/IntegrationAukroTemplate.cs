/*
 * Stores a named template whose content sits in a text column.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_template")]
    public class IntegrationAukroTemplate : ILoadable
    {
        public short Id { get; set; }

        [StringLength(100)]
        public string Title { get; set; } = string.Empty;

        [Column(TypeName = "text")]
        public string Content { get; set; } = string.Empty;
        
        public void Load(string entityType, object Entity, Model.Context DB)
        {
            // Copies only Title and Content from another template and keeps this row's Id. Other
            // entity types are ignored, and the cast throws if Entity is not a template.
            if (entityType == "shop_aukro_template")
            {
                Title = ((IntegrationAukroTemplate)Entity).Title;
                Content = ((IntegrationAukroTemplate)Entity).Content;
            }
        }
    }
}
