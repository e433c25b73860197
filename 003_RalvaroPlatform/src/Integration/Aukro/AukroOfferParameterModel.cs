/*
 * Describes one offer parameter by its parameter and category-parameter ids, holding either chosen
 * option ids or a text Value; the listing handler prefers a non-empty Value.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroOfferParameterModel
    {
        #region Properties (4) 

        public int ParameterId { get; set; }

        public int CategoryParameterId { get; set; }

        public IEnumerable<int> OptionIdCollection { get; set; }

        public string Value { get; set; }

        #endregion Properties 
    }
}
