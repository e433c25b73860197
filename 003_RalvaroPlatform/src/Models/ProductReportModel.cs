/*
 * Product stock report holding its entry rows, which a template can iterate as the "entries"
 * collection.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Model;
using System.Linq;

namespace Ralvaro.Platform.Models
{
    public class ProductReportModel : IExportable
    {
        public IList<ProductReportEntryModel> Entries { get; set; }

        /// <summary>
        /// Always null, so an == condition in a when clause fails for the report itself.
        /// </summary>
        public string GetAttribute(string Name)
        {
            return null;
        }

        public List<IExportable> GetRelatedObjects(string Name, Context DB)
        {
            // Copies the entries into a new list and drops null elements through OfType; any other
            // name gives null.
            if (Name.ToLower() == "entries")
            {
                return Entries.OfType<IExportable>().ToList();
            }
            return null;
        }

        public object GetRelatedObject(string Name)
        {
            throw new NotImplementedException();
        }

        public object GetValue(string Name)
        {
            throw new NotImplementedException();
        }
    }
}
