using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// Listing options kept as JSON in Setting.IntegrationAukroConfiguration; a missing mapping is
    /// null.
    /// </summary>
    public class AukroConfiguration
    {
        /// <summary>
        /// Product category id to the parameter option every listing in it gets.
        /// </summary>
        public Dictionary<int, ParameterOption> CategoryIdToParameterOptionMappingCollection { get; set; }

        /// <summary>
        /// Product category id to the text put before the product title.
        /// </summary>
        public Dictionary<int, string> CategoryIdToTitlePrefixMappingCollection { get; set; }

        /// <summary>
        /// Product parameter option id to the Aukro category listed in.
        /// </summary>
        public Dictionary<int, int> ProductParameterOptionIdToCategoryIdMappingCollection { get; set; }

        public bool UsePublicAPI { get; set; }

        public bool UseProductCodeAsParameter { get; set; }

        /// <summary>
        /// An option of an Aukro parameter.
        /// </summary>
        public class ParameterOption
        {
            public int ParameterId { get; set; }

            public int Id { get; set; }
        }
    }
}
