/*
 * Result of a cancel run: the items that failed, each paired with its message.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroItemCancelResult
    {
        public IEnumerable<AukroItemCancelError> ErrorCollection { get; set; }
    }

    public class AukroItemCancelError
    {
        public Database.IntegrationAukroItem Item { get; set; }
        public string Message { get; set; }
    }
}
