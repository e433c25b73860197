/*
 * Wraps a sequence of IExportable items so the whole sequence can go where a single IExportable is
 * expected; only Collection carries data.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Model;

namespace Ralvaro.Platform.Models
{
    public class EntityCollectionModel : IExportable
    {
        public IEnumerable<IExportable> Collection { get; }

        /// <summary>
        /// Keeps the reference it is given without copying, so later changes to a backing list show
        /// through Collection.
        /// </summary>
        public EntityCollectionModel(IEnumerable<IExportable> collection)
        {
            Collection = collection;
        }

        public string GetAttribute(string Name)
        {
            throw new NotImplementedException();
        }

        public object GetRelatedObject(string Name)
        {
            throw new NotImplementedException();
        }

        public List<IExportable> GetRelatedObjects(string Name, Model.Context DB)
        {
            throw new NotImplementedException();
        }

        public object GetValue(string Name)
        {
            throw new NotImplementedException();
        }
    }
}
