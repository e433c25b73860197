/*
 * Stores one parameter value for an item, keyed by ItemId plus CategoryParameterId, so an item
 * holds at most one row per category parameter. The options chosen for that value hang off it as
 * IntegrationAukroItemParameterOption rows.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_item_parameter")]
    public class IntegrationAukroItemParameter
    {
        [Key, Column(Order = 0)]
        public long ItemId { get; set; }

        [Key, Column(Order = 1)]
        public int CategoryParameterId { get; set; }

        public string Value { get; set; } = string.Empty;

        public virtual IntegrationAukroCategoryParameter CategoryParameter { get; set; }

        public virtual HashSet<IntegrationAukroItemParameterOption> OptionCollection { get; set; }

        public IntegrationAukroItemParameter()
        {
            // Starts empty so options can be added to a new row without a null check.
            OptionCollection = new HashSet<IntegrationAukroItemParameterOption>();
        }
    }
}
