/*
 * Exposes an EntityCollectionModel's Collection under the single name "items", copied into a new
 * list. Any other name returns null so the resolver can look elsewhere. The entity passed in must
 * be an EntityCollectionModel, or the cast throws.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Models;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class EntityCollectionModelCollectionReader : ICollectionReader
    {
        private readonly IDictionary<string, Func<EntityCollectionModel, IList<IExportable>>> Functions;

        public EntityCollectionModelCollectionReader()
        {
            Functions = new Dictionary<string, Func<EntityCollectionModel, IList<IExportable>>>
            {
                { "items", x => x.Collection.ToList() }
            };
        }

        public IList<IExportable> GetCollection(object entity, string name)
        {
            if (Functions.ContainsKey(name))
            {
                return Functions[name].Invoke((EntityCollectionModel)entity);
            }
            else
            {
                return null;
            }
        }
    }
}
