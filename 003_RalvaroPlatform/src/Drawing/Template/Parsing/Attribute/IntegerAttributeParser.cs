/*
 * Pulls every run of digits out of an attribute value and returns them as integers, but only when
 * their count equals the expected count.
 */
using System.Collections.Generic;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class IntegerAttributeParser
    {
        public IList<int> Parse(XAttribute source, int count)
        {
            // Signs and decimals are not matched, so "-5, 1.5" yields 5, 1 and 5. A run too long
            // for int makes int.Parse throw.
            var match = Regex.Matches(source.Value, "[0-9]+");

            if (match.Count == count)
            {
                List<int> result = new List<int>();

                foreach (Match item in match)
                {
                    result.Add(int.Parse(item.Value));
                }

                return result;
            }
            else
            {
                return null;
            }
        }
    }
}
