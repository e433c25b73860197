using System;
using MySql.Data.MySqlClient;

namespace Ralvaro.Database.Version
{
    /// <summary>
    /// Reads the schema version stored in the database's version table.
    /// </summary>
    public class Reader
    {
        /// <summary>
        /// The highest row wins; an empty table throws.
        /// </summary>
        public global::Ralvaro.Version.Version Read(string connectionString)
        {
            using (var connection = new MySqlConnection(connectionString))
            using (var command = new MySqlCommand("SELECT Major, Minor FROM version ORDER BY Major DESC, Minor DESC LIMIT 1", connection))
            {
                connection.Open();
                using (var reader = command.ExecuteReader())
                {
                    reader.Read();
                    return new global::Ralvaro.Version.Version(Convert.ToInt32(reader[0]), Convert.ToInt32(reader[1]));
                }
            }
        }
    }
}
