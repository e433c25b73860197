/*
 * Immutable pair of an account Id and its Login, built by DefinitionRepository from each
 * IntegrationAukroAccount row.
 */
namespace Ralvaro.Platform
{
    public class IntegrationAukroAccountDefinition
    {
        public short Id { get; }

        public string Login { get; }

        public IntegrationAukroAccountDefinition(short id, string login)
        {
            this.Id = id;
            this.Login = login;
        }
    }
}
