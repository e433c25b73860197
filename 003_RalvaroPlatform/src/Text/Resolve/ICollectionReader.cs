/*
 * Reads a named collection from an entity and returns it as a list of exportable items.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;

namespace Ralvaro.Platform.Text.Resolve
{
    interface ICollectionReader
    {
        IList<IExportable> GetCollection(Object Entity, String Name);
    }
}
