/*
 * Maps the buy_item_unit table, which links one buy item to one product unit and is keyed by the
 * pair of both ids, with a navigation property to each side.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [global::System.ComponentModel.DataAnnotations.Schema.Table("buy_item_unit")]
    public class BuyItemUnit
    {
        #region Database columns
        /// <summary>
        /// The two Key attributes with Column orders 0 and 1 form a composite key, so the same pair
        /// of ids can appear only once.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Key]
        [Column(Order = 0)]
        public int BuyItemId { get; set; }
        [System.ComponentModel.DataAnnotations.Key]
        [Column(Order = 1)]
        public int ProductUnitId { get; set; }
        #endregion
        #region Database relations
        public virtual BuyItem BuyItem { get; set; }
        public virtual ProductUnit ProductUnit { get; set; }
        #endregion
    }
}
