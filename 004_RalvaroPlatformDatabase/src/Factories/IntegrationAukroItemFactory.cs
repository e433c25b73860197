namespace Ralvaro.Platform.Database.Factories
{
    /// <summary>
    /// Declares the factory for IntegrationAukroItem with no members of its own.
    /// </summary>
    public class IntegrationAukroItemFactory : IModelFactory<IntegrationAukroItem>
    {
    }
}
