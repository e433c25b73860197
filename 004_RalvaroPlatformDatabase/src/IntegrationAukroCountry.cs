/*
 * Maps a country row that pairs its own numeric Id with a two-letter CountryCode. The code also
 * serves as the foreign key to the shared Country entity.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_integration_aukro_country")]
    public class IntegrationAukroCountry
    {
        [Key]
        public int Id { get; set; }
        //
        // Souhrn:
        //     Code (identifier) of the country.
        [StringLength(2)]
        public string CountryCode { get; set; }

        [StringLength(128)]
        public string Name { get; set; }

        [ForeignKey("CountryCode")]
        public virtual Country Country { get; set; }
    }
}
