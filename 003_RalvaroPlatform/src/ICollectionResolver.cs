/*
 * Contract resolving a named collection of an entity into exportable entities.
 */
using System.Collections.Generic;
using Ralvaro.Model;

namespace Ralvaro.Platform
{
    public interface ICollectionResolver
    {
        IList<IExportable> Resolve(IExportable Entity, string Name);
    }
}
