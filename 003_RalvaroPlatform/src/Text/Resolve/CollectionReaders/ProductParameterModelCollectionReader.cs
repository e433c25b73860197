/*
 * Exposes a ProductParameterModel's ValueCollection under the name "values" as a list of
 * exportables, and any other name returns null. When the model comes from
 * ProductCollectionReader's "parameters", those values are already limited to one product, so no
 * filtering happens here. The entity must be a ProductParameterModel, or the cast throws.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Models;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Text.Resolve.CollectionReaders
{
    class ProductParameterModelCollectionReader : ICollectionReader
    {
        private readonly Database.Context context;

        private readonly IDictionary<string, Func<ProductParameterModel, IList<IExportable>>> functions;

        public ProductParameterModelCollectionReader(Database.Context context)
        {
            this.context = context;
            this.functions = new Dictionary<string, Func<ProductParameterModel, IList<IExportable>>>
            {
                { "values", x => x.ValueCollection.OfType<IExportable>().ToList() }
            };
        }

        public IList<IExportable> GetCollection(object entity, string name)
        {
            if (this.functions.ContainsKey(name))
            {
                return this.functions[name].Invoke((ProductParameterModel)entity);
            }
            else
            {
                return null;
            }
        }
    }
}
