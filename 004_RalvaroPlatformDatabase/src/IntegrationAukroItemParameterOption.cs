/*
 * Records one chosen option for an item parameter. The option is reached through the ParameterId
 * and ParameterOptionId pair, which matches the two-part key of IntegrationAukroParameterOption.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_item_parameter_option")]
    public class IntegrationAukroItemParameterOption
    {
        [Key, Column(Order = 0)]
        public long ItemId { get; set; }

        [Key, Column(Order = 1)]
        public int CategoryParameterId { get; set; }

        /// <summary>
        /// ParameterId has a column order but no Key attribute, so the row's key is only ItemId,
        /// CategoryParameterId and ParameterOptionId.
        /// </summary>
        [Column(Order = 2)]
        public int ParameterId { get; set; }

        [Key, Column(Order = 3)]
        public int ParameterOptionId { get; set; }

        public virtual IntegrationAukroItemParameter ItemParameter { get; set; }

        [ForeignKey("ParameterId,ParameterOptionId")]
        public virtual IntegrationAukroParameterOption ParameterOption { get; set; }
    }
}
