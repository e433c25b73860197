/*
 * Maps the country definition view so other entities can refer to a country by its two-character
 * code.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_country")]
    public class Country
    {
        [Key]
        [StringLength(2)]
        public string Code { get; set; }

        [StringLength(128)]
        public string Name { get; set; }
    }
}
