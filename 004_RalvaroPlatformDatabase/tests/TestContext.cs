/*
 * Builds the platform context on the MySQL Entity Framework provider with a fixed provider
 * manifest token, so the model can be built without asking a server for its version. A Setting row
 * passed to the constructor replaces the Setting table with an in-memory FakeSet; without one, the
 * base set is used.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;
using System.Data.Entity;
using System.Data.Entity.Infrastructure;
using System.Linq;
using System.Linq.Expressions;
using MySql.Data.Entity;
using MySql.Data.MySqlClient;

namespace Ralvaro.Platform.Database.Tests
{
    /// <summary>
    /// The platform context with EF's MySQL provider and a fixed manifest token, so the model is
    /// built without a server; Setting reads the given row instead of the table.
    /// </summary>
    class TestContext : Context
    {
        /// <summary>
        /// The database name comes from RALVARO_DB_NAME and falls back to ralvaro_platform when the
        /// variable is unset.
        /// </summary>
        public static readonly string ConnectionString = "server=127.0.0.1;uid=root;database=" + (Environment.GetEnvironmentVariable("RALVARO_DB_NAME") ?? "ralvaro_platform") + ";CharacterSet=utf8mb4";

        static TestContext()
        {
            // Entity Framework accepts a code-based configuration only before its first use, so
            // the static constructor sets it once, ahead of any context.
            DbConfiguration.SetConfiguration(new Configuration());
        }

        readonly DbSet<Setting> _setting;

        public TestContext(Setting setting = null) : base(ConnectionString)
        {
            _setting = setting == null ? null : new FakeSet<Setting>(setting);
        }

        /// <summary>
        /// The getter returns the fake set when one was given; the setter always writes the base
        /// property.
        /// </summary>
        public override DbSet<Setting> Setting { get => _setting ?? base.Setting; set => base.Setting = value; }

        class Configuration : DbConfiguration, IManifestTokenResolver
        {
            public Configuration()
            {
                SetDefaultConnectionFactory(new MySqlConnectionFactory());
                SetProviderFactory(MySqlProviderInvariantName.ProviderName, MySqlClientFactory.Instance);
                SetProviderServices(MySqlProviderInvariantName.ProviderName, new MySqlProviderServices());
                SetManifestTokenResolver(this);
            }

            /// <summary>
            /// Returning a fixed token means the provider does not open a connection to read the
            /// server version.
            /// </summary>
            public string ResolveManifestToken(DbConnection connection) => "5.7";
        }
    }

    class FakeSet<T> : DbSet<T>, IQueryable<T> where T : class
    {
        readonly IQueryable<T> _data;

        /// <summary>
        /// Queries on this set run as LINQ to Objects over the given rows, through the IQueryable
        /// members below.
        /// </summary>
        public FakeSet(params T[] data) { _data = data.AsQueryable(); }

        Type IQueryable.ElementType => _data.ElementType;
        Expression IQueryable.Expression => _data.Expression;
        IQueryProvider IQueryable.Provider => _data.Provider;
        IEnumerator<T> IEnumerable<T>.GetEnumerator() => _data.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _data.GetEnumerator();
    }
}
