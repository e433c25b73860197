/*
 * Counts seconds from the Unix epoch to the given value with no time zone conversion;
 * Convert.ToInt64 rounds fractional seconds.
 */
namespace Ralvaro.Platform
{
    using System;

    public class DateTimeHelper
    {
        public static long DateTimeToUnixTimestamp(DateTime dateTime)
        {
            return Convert.ToInt64((dateTime - new DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds);
        }
    }
}
