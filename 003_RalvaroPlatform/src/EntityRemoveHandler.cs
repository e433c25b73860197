using System.Collections.Generic;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Removes entities by primary key straight through the database named by the setting.
    /// </summary>
    public class EntityRemoveHandler
    {
        private readonly Ralvaro.Database.Setting setting;

        public EntityRemoveHandler(Ralvaro.Database.Setting setting)
        {
            this.setting = setting;
        }

        /// <summary>
        /// Each key holds the key values in key order; a key that finds nothing is skipped. All
        /// removals are saved together.
        /// </summary>
        public void Remove<TModel>(IEnumerable<object[]> keyCollection) where TModel : class
        {
            using (var context = new Context(setting))
            {
                var set = context.Set<TModel>();
                foreach (var key in keyCollection)
                {
                    var entity = set.Find(key);
                    if (entity != null)
                    {
                        set.Remove(entity);
                    }
                }
                context.SaveChanges();
            }
        }
    }
}
