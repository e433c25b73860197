namespace Ralvaro.Platform.Database.Factories
{
    /// <summary>
    /// Declares the factory for IntegrationAukroItem.
    /// </summary>
    public class IntegrationAukroItemFactory : IModelFactory<IntegrationAukroItem>
    {
        public IntegrationAukroItem Create(Context context)
        {
            return context.IntegrationAukroItem.Create();
        }
    }
}
