/*
 * Checks that versions compare by major and then by minor, and that the database version reader
 * returns the highest row of the version table.
 */
using MySql.Data.MySqlClient;
using Xunit;
using V = Ralvaro.Version.Version;

namespace Ralvaro.Platform.Database.Tests
{
    public class VersionTests
    {
        [Fact]
        public void MajorDecidesFirstThenMinor()
        {
            Assert.True(new V(2, 0) > new V(1, 9));
            // Minor 10 beats minor 9, so minors compare as numbers, not as text.
            Assert.True(new V(1, 10) > new V(1, 9));
            Assert.False(new V(1, 9) > new V(1, 9));
            Assert.True(new V(1, 9) < new V(2, 0));
        }

        /// <summary>
        /// Needs the MariaDB of .ci/db with the schema of 004_RalvaroPlatformDatabase/sql loaded.
        /// </summary>
        [Fact]
        public void DatabaseVersionIsTheHighestRowOfTheVersionTable()
        {
            var connectionString = new Ralvaro.Database.Setting("127.0.0.1", "root", "", System.Environment.GetEnvironmentVariable("RALVARO_DB_NAME") ?? "ralvaro_platform").GetConnectionString(30);
            using (var connection = new MySqlConnection(connectionString))
            {
                connection.Open();
                // The last row inserted is 999.1, so expecting 999.2 shows the reader takes the
                // highest version, not the newest row.
                new MySqlCommand("INSERT INTO version (Major, Minor) VALUES (998, 9), (999, 2), (999, 1)", connection).ExecuteNonQuery();
                try
                {
                    var version = new Ralvaro.Database.Version.Reader().Read(connectionString);
                    Assert.Equal((999, 2), (version.Major, version.Minor));
                }
                finally
                {
                    // Runs in finally so the inserted rows are removed even when the assertion
                    // fails; it deletes every row with a major of 998 or above.
                    new MySqlCommand("DELETE FROM version WHERE Major >= 998", connection).ExecuteNonQuery();
                }
            }
        }
    }
}
