namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// Pairs a listing Id with a UUID value. No table is mapped.
    /// </summary>
    public class IntegrationAukroItemEntity
    {
        public long Id { get; set; }
        public long UUID { get; set; }
    }
}
