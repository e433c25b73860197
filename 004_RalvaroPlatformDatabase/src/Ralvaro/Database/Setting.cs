using MySql.Data.MySqlClient;

namespace Ralvaro.Database
{
    /// <summary>
    /// Where the program's MySQL database is and how to sign in to it.
    /// </summary>
    public class Setting
    {
        readonly string _server;
        readonly string _login;
        readonly string _password;
        readonly string _database;

        public Setting(string server, string login, string password, string database)
        {
            _server = server;
            _login = login;
            _password = password;
            _database = database;
        }

        /// <summary>
        /// Czech text needs the utf8mb4 connection character set; without it the server stores '?'.
        /// </summary>
        public string GetConnectionString(int timeout)
        {
            var builder = new MySqlConnectionStringBuilder
            {
                Server = _server,
                UserID = _login,
                Password = _password,
                Database = _database,
                CharacterSet = "utf8mb4",
                DefaultCommandTimeout = (uint)timeout,
            };
            return builder.ConnectionString;
        }
    }
}
