/*
 * Logs an account into the Aukro web API and returns its session string. It queries the system
 * status first, then sends the login with a Base64 SHA-256 digest of the password.
 */
using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using System;
using System.Security.Cryptography;
using System.Text;

namespace Ralvaro.Platform.Integration.Aukro
{
    public static class AukroHelper
    {
        public static string Login(Database.IntegrationAukroAccount Account, serviceService service)
        {
            try
            {
                service.doQuerySysStatus(1, 56, "YOUR_WEBAPI_KEY", out long systemStatus);
                return service.doLoginEnc(Account.Login, HashPassword(Account.Pass), 56, "YOUR_WEBAPI_KEY", systemStatus, out _, out _);
            }
            catch (Exception ex)
            {
                // Any failure, including one from the status query, is rethrown as a single
                // general message that keeps the original as its inner exception.
                throw new Exception("Nelze se přihlásit k Aukro.cz, zkuste to prosím později.", ex);
            }
        }

        private static string HashPassword(string password)
        {
            using (var sha256Hash = new SHA256Managed())
            {
                var bytes = Encoding.UTF8.GetBytes(password);
                sha256Hash.ComputeHash(bytes);
                return Convert.ToBase64String(sha256Hash.Hash);
            }
        }
    }
}
