/*
 * Wraps the records array that the CRUD API returns for table reads.
 */
namespace Ralvaro.Platform.Integration.PrestaShop
{
    public class FilterResult<TEntity>
    {
        public TEntity[] records { get; set; }
    }
}
