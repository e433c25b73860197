/*
 * Stores one parameter value for an offer, keyed by OfferId plus CategoryParameterId. Its chosen
 * options are the IntegrationAukroOfferParameterOption rows that share both key parts, which the
 * composite foreign key on OptionCollection expresses.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_offer_parameter")]
    public class IntegrationAukroOfferParameter
    {
        [Key, Column(Order = 0)]
        public int OfferId { get; set; }

        [Key, Column(Order = 1)]
        public int CategoryParameterId { get; set; }

        public string Value { get; set; } = string.Empty;

        public virtual IntegrationAukroCategoryParameter CategoryParameter { get; set; }

        [ForeignKey("OfferId,CategoryParameterId")]
        public virtual HashSet<IntegrationAukroOfferParameterOption> OptionCollection { get; set; }

        public IntegrationAukroOfferParameter()
        {
            // Starts empty so new rows accept options without a null check.
            OptionCollection = new HashSet<IntegrationAukroOfferParameterOption>();
        }
    }
}
