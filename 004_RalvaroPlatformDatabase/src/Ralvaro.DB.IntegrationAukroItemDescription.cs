/*
 * Maps a listing's description text under the listing's id. The key is supplied, not generated.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_item_description")]
    public class IntegrationAukroItemDescription
    {
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.None)]
        public long IdItem { get; set; }
        public string Description { get; set; } = string.Empty;
    }
}
