/*
 * An internal holder that pairs a Guid with DataTables keyed by ViewCacheKey.
 */
using System;
using System.Collections.Generic;
using System.Data.Entity.Infrastructure;
using Ralvaro.Model;
using System.Collections.Concurrent;
using System.Data;
using System.Data.SqlClient;
using System.Data.Entity;

namespace Ralvaro.Platform.Database
{
    class ViewCache
    {
        public Guid Guid { get; set; }

        public IDictionary<ViewCacheKey, DataTable> ValueCollection { get; set; }

        public ViewCache()
        {
            // A plain Dictionary: lookups rely on ViewCacheKey's equality, and nothing locks it
            // for concurrent use.
            ValueCollection = new Dictionary<ViewCacheKey, DataTable>();
        }
    }
}
