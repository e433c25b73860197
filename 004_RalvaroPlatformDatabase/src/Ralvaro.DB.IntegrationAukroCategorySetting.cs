/*
 * Maps a local setting that links a marketplace category setting to a Category through CategoryId.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_category_setting")]
    public class IntegrationAukroCategorySetting
    {
        public int Id { get; set; }
        public int CategoryId { get; set; }

        [ForeignKey("CategoryId")]
        public virtual Category Category { get; set; }
    }
}
