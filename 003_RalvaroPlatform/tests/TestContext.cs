using System.Data.Entity;
using MySql.Data.Entity;
using MySql.Data.MySqlClient;
using Ralvaro.Platform.Database;

namespace Ralvaro.Platform.Tests
{
    /// <summary>
    /// The platform context on the MariaDB of .ci/db (schema of 004_RalvaroPlatformDatabase/sql);
    /// tests that touch no DbSet never open it.
    /// </summary>
    class TestContext : Context
    {
        static TestContext()
        {
            DbConfiguration.SetConfiguration(new Configuration());
        }

        public TestContext() : base("server=127.0.0.1;uid=root;database=" + (System.Environment.GetEnvironmentVariable("RALVARO_DB_NAME") ?? "ralvaro_platform") + ";CharacterSet=utf8mb4")
        {
        }

        class Configuration : DbConfiguration
        {
            public Configuration()
            {
                SetDefaultConnectionFactory(new MySqlConnectionFactory());
                SetProviderFactory(MySqlProviderInvariantName.ProviderName, MySqlClientFactory.Instance);
                SetProviderServices(MySqlProviderInvariantName.ProviderName, new MySqlProviderServices());
            }
        }

        /// <summary>
        /// An order with two items: "Kolo" 2 x 1500 and "Zvonek" 1 x 89.
        /// </summary>
        public static Sell NewSell()
        {
            var sell = new Sell { Id = 7, Email = "jan@example.cz" };
            sell.ItemCollection.Add(new SellItem { Title = "Kolo", Price = 1500, QuantityWithoutUnit = 2, Sequence = 0 });
            sell.ItemCollection.Add(new SellItem { Title = "Zvonek", Price = 89, QuantityWithoutUnit = 1, Sequence = 1 });
            return sell;
        }
    }
}
