/*
 * One row per LanguageType value. The enum value itself is the key, assigned rather than
 * generated, with a visibility flag and a title.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    [Table("language")]
    public class Language
    {
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.None)]
        public Model.LanguageType Id { get; set; }

        public bool Visible { get; set; }

        [StringLength(32)]
        public string Title { get; set; } = string.Empty;
    }
}
