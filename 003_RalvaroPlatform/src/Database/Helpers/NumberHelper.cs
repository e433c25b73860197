/*
 * Spells an int in Czech words written together: NumberToWords handles zero and the sign, then
 * splits the value into millions, thousands and a remainder. Group adds the million or thousand
 * word in the form its count needs, and Below1000 spells each part below a thousand from the three
 * word tables.
 */
namespace Ralvaro.Platform.Database.Helpers
{
    public static class NumberHelper
    {
        private static readonly string[] Units = { "", "jedna", "dva", "tři", "čtyři", "pět", "šest", "sedm", "osm", "devět", "deset", "jedenáct", "dvanáct", "třináct", "čtrnáct", "patnáct", "šestnáct", "sedmnáct", "osmnáct", "devatenáct" };
        private static readonly string[] Tens = { "", "", "dvacet", "třicet", "čtyřicet", "padesát", "šedesát", "sedmdesát", "osmdesát", "devadesát" };
        private static readonly string[] Hundreds = { "", "sto", "dvěstě", "třista", "čtyřista", "pětset", "šestset", "sedmset", "osmset", "devětset" };

        /// <summary>
        /// Czech words written together as on postal forms, e.g. 2150 gives "dvatisícestopadesát".
        /// </summary>
        public static string NumberToWords(int value)
        {
            if (value == 0)
            {
                return "nula";
            }
            if (value < 0)
            {
                return "mínus" + NumberToWords(-value);
            }

            // For 2150 the millions part is 0 and adds nothing, the thousands part 2 gives "dva"
            // plus "tisíce", and 150 gives "stopadesát".
            return Group(value / 1000000, "jedenmilion", "milióny", "miliónů") + Group(value / 1000 % 1000, "jedentisíc", "tisíce", "tisíc") + Below1000(value % 1000);
        }

        /// <summary>
        /// One thousand or one million group; 2 to 4 take the plural, 5 and more the genitive (22 tisíc too).
        /// </summary>
        private static string Group(int count, string one, string few, string many)
        {
            if (count == 0)
            {
                return string.Empty;
            }
            if (count == 1)
            {
                return one;
            }

            return Below1000(count) + (count <= 4 ? few : many);
        }

        private static string Below1000(int value)
        {
            var rest = value % 100;
            // Teens are single words, so a rest below 20 such as 13 takes Units[13] whole, while
            // 50 takes Tens[5] with the empty Units[0].
            return Hundreds[value / 100] + (rest < 20 ? Units[rest] : Tens[rest / 10] + Units[rest % 10]);
        }
    }
}
