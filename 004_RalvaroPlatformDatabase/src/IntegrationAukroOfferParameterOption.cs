/*
 * Records one chosen option of an offer parameter. All four columns form the key, so the same
 * option cannot be stored twice for one offer parameter. ParameterId with ParameterOptionId points
 * at the matching IntegrationAukroParameterOption.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_offer_parameter_option")]
    public class IntegrationAukroOfferParameterOption
    {
        [Key, Column(Order = 0)]
        public int OfferId { get; set; }

        [Key, Column(Order = 1)]
        public int CategoryParameterId { get; set; }

        [Key, Column(Order = 2)]
        public int ParameterId { get; set; }

        [Key, Column(Order = 3)]
        public int ParameterOptionId { get; set; }

        [ForeignKey("ParameterId,ParameterOptionId")]
        public virtual IntegrationAukroParameterOption ParameterOption { get; set; }
    }
}
