/*
 * Result of a change run: the items whose change the service rejected, each with its message.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroItemChangeResult
    {
        public IEnumerable<AukroItemChangeError> ErrorCollection { get; set; }
    }

    public class AukroItemChangeError
    {
        public Database.IntegrationAukroItem Item { get; set; }
        public string Message { get; set; }
    }
}
