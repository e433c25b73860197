/*
 * Carries the Aukro items a cancel operation should act on.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroItemCancelArgs
    {
        public IEnumerable<Database.IntegrationAukroItem> ItemCollection { get; set; }
    }
}
