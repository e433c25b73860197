/*
 * Fills bracketed placeholders in template text from an exportable entity, database settings and a
 * few static values. GetAttributeText first replaces one SELECT(source, attribute) expression by
 * reading an attribute from a related entity, then hands each remaining bracketed token to
 * GetAttribute. GetAttribute resolves space-separated tokens by prefix: static_ tokens, owner_
 * tokens from settings, and anything else from the entity itself. ToCsv applies the same steps to
 * a template once per item to build rows.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Text
{
    public class LegacyTextResolver
    {
        private const string FirstPattern = @"FIRST\( *(?<source>.+) *\)";

        /// <summary>
        /// Not anchored, so a SELECT is found anywhere in the text; the lazy groups split source
        /// and attribute at the first comma.
        /// </summary>
        private const string SelectPattern = @"SELECT\( *(?<source>.+?) *, *(?<attribute>.+?) *\)";

        public static string GetAttribute(string Name, IExportable Entity, Context DB)
        {
            // Only the first bracketed segment is kept, trimmed, and the rest of the string is
            // dropped, so "[ Number ]" becomes "Number".
            var Match = Regex.Match(Name, @"\[[^\[\]]+\]");
            if (Match.Success)
            {
                Name = Name.Substring(Match.Index + 1, Match.Length - 2).Trim();
            }

            Match = FindSelectExpression(Name);
            // When a SELECT is present its result is returned alone and no token replacement runs.
            if (Match.Success)
            {
                return ProcessSelectExpression(Match, Entity, DB);
            }

            // Tokens are taken from the text as it stood before the loop, while each Replace
            // changes every occurrence in the current text; a null value removes the token.
            foreach (Match Token in Regex.Matches(Name, @"[^ ]+"))
            {
                if (Token.Value.ToLower().StartsWith("static_"))
                {
                    Name = Name.Replace(Token.Value, GetStaticAttribute(Token.Value));
                }
                else if (Token.Value.ToLower().StartsWith("owner_"))
                {
                    Name = Name.Replace(Token.Value, Setting.GetAttribute(Token.Value, DB));
                }
                else
                {
                    Name = Name.Replace(Token.Value, Entity.GetAttribute(Token.Value));
                }
            }
            return Name;
        }

        public static string GetAttributeText(string pattern, IExportable Entity, Context DB)
        {
            var Match = FindSelectExpression(pattern);
            if (Match.Success)
            {
                int Start = Match.Index;
                int End = Match.Index + Match.Length;
                // If the SELECT sits directly inside brackets, the brackets are removed with it so
                // the later bracket pass finds no leftover token.
                if (Start > 0 && End < pattern.Length && pattern[Start - 1] == '[' && pattern[End] == ']')
                {
                    Start -= 1;
                    End += 1;
                }
                pattern = pattern.Substring(0, Start) + ProcessSelectExpression(Match, Entity, DB) + pattern.Substring(End);
            }

            MatchCollection Matches = Regex.Matches(pattern, @"\[.+?\]");
            // Tokens are found once, after the SELECT step, and replaced from last to first; each
            // Replace hits every identical token, so repeated placeholders resolve together.
            for (int Index = Matches.Count - 1; Index >= 0; Index += -1)
            {
                pattern = pattern.Replace(Matches[Index].Value, GetAttribute(Matches[Index].Value, Entity, DB));
            }
            return pattern;
        }

        public static string ToCsv(ref List<object> Items, Ralvaro.Model.TemplateCsv Template, Context DB)
        {
            var result = string.Empty;

            // Each item must be IExportable or the cast throws; every row, the last included, ends
            // with CRLF, and an empty list gives an empty string.
            foreach (IExportable item in Items)
            {
                var content = Template.Content;
                content = GetAttributeText(content, item, DB);

                result += content + "\r\n";
            }

            return result;
        }

        private static Match FindFirstExpression(string Value)
        {
            return Regex.Match(Value, FirstPattern);
        }

        private static Match FindSelectExpression(string Value)
        {
            return Regex.Match(Value, SelectPattern);
        }

        private static string GetStaticAttribute(string Name)
        {
            // Only static_date is known, giving today's short date in the current culture; any
            // other static_ name yields null and so vanishes from the text.
            if (Name.ToLower() == "static_date")
            {
                return DateTime.Now.ToString("d");
            }
            return null;
        }

        private static string ProcessFirstExpression(Match Match, IExportable Entity, Model.Context DB, string SelectAttribute)
        {
            string Attribute = Match.Groups["source"].Captures[0].Value;
            // Only the first related object is used; none gives an empty string.
            IExportable TargetEntity = (from x in Entity.GetRelatedObjects(Attribute, DB)
                                        select x).FirstOrDefault();
            if (TargetEntity != null)
            {
                return TargetEntity.GetAttribute(SelectAttribute);
            }
            return string.Empty;
        }

        private static string ProcessSelectExpression(Match Match, IExportable Entity, Model.Context DB)
        {
            string targetAttribute = Match.Groups["source"].Captures[0].Value;
            string selectAttribute = Match.Groups["attribute"].Captures[0].Value;

            // A FIRST(...) source is read from the first item of a related collection; that path
            // runs outside the try block.
            Match match = FindFirstExpression(targetAttribute);
            if (match.Success)
            {
                return ProcessFirstExpression(match, Entity, DB, selectAttribute);
            }

            IExportable targetEntity;
            try
            {
                // A failing lookup returns the SELECT text unchanged; a null or non-exportable
                // related object gives an empty string.
                targetEntity = Entity.GetRelatedObject(targetAttribute) as IExportable;
                if (targetEntity != null)
                {
                    return targetEntity.GetAttribute(selectAttribute);
                }
            }
            catch (Exception)
            {
                return Match.Value;
            }

            return string.Empty;
        }
    }
}
