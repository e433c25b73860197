/*
 * Reads named collections for an IntegrationAukroOffer by delegating to a ProductCollectionReader
 * built over the same context. Its own name table is created empty, so every name is passed on to
 * the offer's Product. When the offer has no Product the result is null, which lets the resolver
 * fall back to the entity's own related objects.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class IntegrationAukroOfferCollectionReader : ICollectionReader
    {
        private readonly Database.Context context;
        private readonly IDictionary<string, Func<IntegrationAukroOffer, IList<IExportable>>> functions;
        private readonly ProductCollectionReader productCollectionReader;

        public IntegrationAukroOfferCollectionReader(Database.Context context)
        {
            this.context = context;
            this.functions = new Dictionary<string, Func<IntegrationAukroOffer, IList<IExportable>>>();
            this.productCollectionReader = new ProductCollectionReader(context);
        }

        public IList<IExportable> GetCollection(object entity, string name)
        {
            if (functions.ContainsKey(name))
            {
                return functions[name].Invoke((IntegrationAukroOffer)entity);
            }
            else if (((IntegrationAukroOffer)entity).Product != null)
            {
                return this.productCollectionReader.GetCollection(((IntegrationAukroOffer)entity).Product, name);
            }
            else
            {
                return null;
            }
        }
    }
}
