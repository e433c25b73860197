/*
 * Paging, sort and filter values; default struct equality compares all five fields.
 */
namespace Ralvaro.Platform.Database
{
    internal struct ViewCacheKey
    {
        public int Limit;
        public int Offset;
        public string Sort;
        public bool SortOrder;
        public string Filter;
    }
}
