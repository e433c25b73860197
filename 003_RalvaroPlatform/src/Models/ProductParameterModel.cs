/*
 * Product parameter with a name and its values, exposed as an IExportable.
 */
using System.Collections.Generic;
using Ralvaro.Model;
using Ralvaro.Platform.Database;

namespace Ralvaro.Platform.Models
{
    public class ProductParameterModel : IExportable
    {
        public string Name { get; set; }

        public IEnumerable<ProductParameterValue> ValueCollection { get; set; }

        /// <summary>
        /// Returns the requested name in square brackets, so "color" gives "[color]", the same form
        /// the template Analyser matches as an attribute token.
        /// </summary>
        public string GetAttribute(string Name)
        {
            return "[" + Name + "]";
        }

        public object GetRelatedObject(string Name)
        {
            throw new System.NotImplementedException();
        }

        public List<IExportable> GetRelatedObjects(string Name, Model.Context DB)
        {
            throw new System.NotImplementedException();
        }

        public object GetValue(string Name)
        {
            throw new System.NotImplementedException();
        }
    }
}
