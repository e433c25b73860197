/*
 * Input for a change run: the items to change and the changes to apply to each. Prices are decimal
 * and quantities whole units.
 */
using System;
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroItemChangeArgs
    {
        public IEnumerable<Database.IntegrationAukroItem> ItemCollection { get; set; }
        /// <summary>
        /// Every change here is applied to every item, in this order.
        /// </summary>
        public IEnumerable<IAukroItemChangeModel> ChangeCollection { get; set; }
    }

    public class AukroItemPriceChangeModel : IAukroItemChangeModel
    {
        public decimal Value { get; set; }

        public AukroItemPriceChangeType Type { get; set; }
    }

    public class AukroItemQuantityChangeModel : IAukroItemChangeModel
    {
        public int Value { get; set; }

        public AukroItemQuantityChangeType Type { get; set; }
    }
}
