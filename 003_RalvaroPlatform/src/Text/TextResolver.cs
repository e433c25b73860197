/*
 * Evaluates template expressions against exportable entities and returns text. An input that is
 * wholly one SELECT is evaluated directly; otherwise each simple bracketed token goes through
 * GetValue, which recognises SELECT, ADD, SUB, FLOOR and DIV forms or else reads a plain
 * attribute, and whatever remains goes to LegacyTextResolver. Attributes are read by a reader
 * chosen from a fixed table by the entity's runtime type; function-style names take arguments from
 * named parameters or integer literals, and FIRST(...) sources come from CollectionResolver.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Models;
using Ralvaro.Platform.Text.Resolve;
using Ralvaro.Platform.Text.Resolve.AttributeReaders;
using Ralvaro.Platform.Text.Resolve.Values;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Text
{
    public class TextResolver : ITextResolver
    {
        /// <summary>
        /// The greedy expression backtracks to the last comma, so "ADD(DIV(price, 2), fee)" splits
        /// into "DIV(price, 2)" and "fee"; the result is attribute plus expression.
        /// </summary>
        private const string AddPattern = @"^ *ADD\( *(?<expression>.+) *, *(?<attribute>\w+) *\) *$";

        /// <summary>
        /// The factor must be a plain number with an optional dot fraction, such as 2 or 2.5.
        /// </summary>
        private const string DivPattern = @"^ *DIV\( *(?<attribute>.+) *, *(?<factor>\d+(\.\d+)?) *\) *$";

        private const string FirstPattern = "FIRST\\( *(?<source>.+) *\\)";

        private const string FloorPattern = @"^ *FLOOR\( *(?<expression>.+) *\) *$";

        private const string FunctionPattern = @"(\w+)\((?<attribute>[@\w]+)(, *(?<attribute>[@\w]+))*\)";

        /// <summary>
        /// Anchored, so only a whole expression matches; the lazy source stops at the first comma
        /// and the greedy attribute may hold commas, such as a nested SELECT or ADD.
        /// </summary>
        private const string SelectPattern = @"^ *SELECT\( *(?<source>.+?) *, *(?<attribute>.+) *\) *$";

        private const string SubPattern = @"^ *SUB\( *(?<expression>.+) *, *(?<attribute>\w+) *\) *$";

        private readonly Context context;
        private readonly CollectionResolver collectionResolver;
        private readonly IDictionary<Type, IAttributeReader> readerCollection;
        private readonly CultureInfo cultureInfo;

        public IDictionary<string, IValue> ParameterCollection { get; }

        public TextResolver(Context context) : this(context, new Dictionary<string, IValue>())
        {
        }

        public TextResolver(Context context, IDictionary<string, IValue> parameters) : this(context, parameters, CultureInfo.CurrentCulture)
        {
        }

        public TextResolver(Context context, CultureInfo cultureInfo) : this(context, new Dictionary<string, IValue>(), cultureInfo)
        {
        }

        public TextResolver(Context context, IDictionary<string, IValue> parameters, CultureInfo cultureInfo)
        {
            this.context = context;
            this.cultureInfo = cultureInfo;
            this.ParameterCollection = parameters;

            collectionResolver = new CollectionResolver(context);

            // A reader serves its key type and any subclass of it, as ResolveAttributeReader
            // checks.
            readerCollection = new Dictionary<Type, IAttributeReader>
            {
                { typeof(Buy), new BuyAttributeReader(context) },
                { typeof(BuyItem), new BuyItemAttributeReader(context) },
                { typeof(CashPayment), new CashPaymentAttributeReader(context) },
                { typeof(Customer), new CustomerAttributeReader(context) },
                { typeof(ProductImage), new ImageAttributeReader(context) },
                { typeof(IntegrationAukroOffer), new IntegrationAukroOfferAttributeReader(context) },
                { typeof(IntegrationShopImage), new IntegrationShopProductImageAttributeReader(context) },
                { typeof(Invoice), new InvoiceAttributeReader(context) },
                { typeof(InvoiceItem), new InvoiceItemAttributeReader(context) },
                { typeof(Parcel), new ParcelAttributeReader(context) },
                { typeof(Product), new ProductAttributeReader(context) },
                { typeof(ProductParameterModel), new ProductParameterModelAttributeReader(context) },
                { typeof(ProductParameterValue), new ProductParameterValueAttributeReader(context) },
                { typeof(ProductReportModel), new ProductReportAttributeReader(context) },
                { typeof(Sell), new SellAttributeReader(context) },
                { typeof(SellItem), new SellItemAttributeReader(context) },
            };
        }

        public string Resolve(string input, IExportable entity)
        {
            // Only an input that is entirely one SELECT takes this path, and its result is
            // returned as is, null included.
            Match match = FindSelectExpression(input);
            if (match.Success)
            {
                IValue value = ProcessSelectExpression(match, entity);
                if (value != null)
                {
                    return value.ToString();
                }

                return null;
            }

            // Tokens left unresolved keep their brackets and are then tried by the legacy
            // resolver, which also handles brackets whose content this pass does not accept.
            input = ProcessExpression(input, entity);
            return LegacyTextResolver.GetAttributeText(input, entity, context);
        }

        private Match FindFirstExpression(string Value)
        {
            return Regex.Match(Value, FirstPattern);
        }

        private Match FindSelectExpression(string Value)
        {
            return Regex.Match(Value, SelectPattern);
        }

        /// <summary>
        /// Forms are tried in a fixed order and the first match wins; FLOOR recurses into GetValue,
        /// while ADD, SUB and DIV read plain attributes only.
        /// </summary>
        private IValue GetValue(IExportable Entity, string Name)
        {
            Match match = FindSelectExpression(Name);
            if (match.Success)
            {
                return ProcessSelectExpression(match, Entity);
            }

            match = Regex.Match(Name, AddPattern);
            if (match.Success)
            {
                return ProcessAddExpression(match, Entity);
            }

            match = Regex.Match(Name, SubPattern);
            if (match.Success)
            {
                return ProcessSubExpression(match, Entity);
            }

            match = Regex.Match(Name, FloorPattern);
            if (match.Success)
            {
                return ProcessFloorExpression(match, Entity);
            }

            match = Regex.Match(Name, DivPattern);
            if (match.Success)
            {
                return ProcessDivExpression(match, Entity);
            }

            return ResolveAttributeValue(Entity, Name);
        }

        private object[] GetParameters(Match FunctionExpressionMatch)
        {
            // Arguments starting with @ are looked up as parameters and throw if undefined, whole
            // numbers become IntegerValue, and anything else is dropped, so "f(@lang, 2, x)"
            // passes two values.
            CaptureCollection captureCollection = FunctionExpressionMatch.Groups["attribute"].Captures;
            List<object> param = new List<object>();

            foreach (Capture capture in captureCollection)
            {
                if (capture.Value.StartsWith("@"))
                {
                    param.Add(GetParameterValue(capture.Value.Substring(1)));
                }
                else if (long.TryParse(capture.Value, out long number))
                {
                    param.Add(new IntegerValue(number));
                }
            }

            return param.ToArray();
        }

        private IValue GetParameterValue(string name)
        {
            if (!this.ParameterCollection.ContainsKey(name))
            {
                throw new ArgumentException($"Parametr @{name} není definován.");
            }

            return this.ParameterCollection[name];
        }

        private string ProcessExpression(string input, IExportable entity)
        {
            // Token content may hold letters, digits, dot, parentheses, @, comma, semicolon and
            // space; matches come from the input before any replacement.
            foreach (Match match in Regex.Matches(input, @"\[([\w\d\.\(\)@,; ]+?)\]"))
            {
                IValue res = GetValue(entity, match.Groups[1].Value);
                if (res != null)
                {
                    // Decimals are formatted with the resolver's culture, other values with their
                    // own ToString; a null result leaves the token for the legacy pass.
                    input = input.Replace(match.Value, res is DecimalValue ? (res as DecimalValue).ToString(cultureInfo) : res.ToString());
                }
            }

            return input;
        }

        /// <summary>
        /// Example: ADD(DIV(price, 4), fee) with price 100 and fee 20 gives 25 + 20 = 45; a null
        /// inner value or a non-numeric attribute gives null.
        /// </summary>
        private DecimalValue ProcessAddExpression(Match Match, IExportable Entity)
        {
            DecimalValue innerValue = ProcessInnerExpression(Match.Groups["expression"].Value, Entity);
            if (innerValue == null)
            {
                return null;
            }

            string Attribute = Match.Groups["attribute"].Value;
            var value = ResolveAttributeValue(Entity, Attribute);
            if (value is DecimalValue)
            {
                return new DecimalValue((value as DecimalValue).Value + innerValue.Value);
            }
            else if (value is IntegerValue)
            {
                return new DecimalValue((value as IntegerValue).Value + innerValue.Value);
            }

            return null;
        }

        private DecimalValue ProcessDivExpression(Match Match, IExportable Entity)
        {
            string Attribute = Match.Groups["attribute"].Value;
            var value = ResolveAttributeValue(Entity, Attribute);
            // The factor is parsed with the invariant culture whatever the resolver culture; a
            // factor of 0 makes the decimal division throw. DIV(price, 2.5) with price 10 gives 4.
            decimal Factor = decimal.Parse(Match.Groups["factor"].Value, CultureInfo.InvariantCulture);
            if (value is DecimalValue)
            {
                return new DecimalValue((value as DecimalValue).Value / Factor);
            }
            else if (value is IntegerValue)
            {
                return new DecimalValue((value as IntegerValue).Value / Factor);
            }

            return null;
        }

        private IValue ProcessFloorExpression(Match Match, IExportable Entity)
        {
            var expression = Match.Groups["expression"].Value;
            var result = this.GetValue(Entity, expression);

            // Math.Floor rounds toward negative infinity, so 12.7 becomes 12 and -1.5 becomes -2;
            // the DecimalValue is changed in place, and non-decimal results pass through
            // unchanged.
            if (result is DecimalValue)
            {
                (result as DecimalValue).Value = Math.Floor((result as DecimalValue).Value);
            }

            return result;
        }

        private IExportable ProcessFirstExpression(Match Match, IExportable Entity)
        {
            string Attribute = Match.Groups["source"].Captures[0].Value;

            IList<IExportable> list = ResolveCollection(Entity, Attribute);

            if (list != null)
            {
                // A null collection and an empty one both give null.
                return (from x in list select x).FirstOrDefault();
            }

            return null;
        }

        /// <summary>
        /// ADD and SUB inner expressions may be a DIV or a plain attribute; integers are widened to
        /// decimal and any other value gives null.
        /// </summary>
        private DecimalValue ProcessInnerExpression(string Input, IExportable Entity)
        {
            Match divMatch = Regex.Match(Input, DivPattern);
            if (divMatch.Success)
            {
                return ProcessDivExpression(divMatch, Entity);
            }

            var value = ResolveAttributeValue(Entity, Input);
            if (value is DecimalValue)
            {
                return value as DecimalValue;
            }

            if (value is IntegerValue)
            {
                return new DecimalValue((value as IntegerValue).Value);
            }

            return null;
        }

        private IValue ProcessSelectExpression(Match Match, IExportable Entity)
        {
            string Source = Match.Groups["source"].Captures[0].Value;
            string Attribute = Match.Groups["attribute"].Captures[0].Value;

            IExportable TargetEntity = ResolveSelectSource(Entity, Source);
            if (TargetEntity != null)
            {
                // The attribute part goes through GetValue, so it may itself be SELECT, ADD, SUB,
                // FLOOR or DIV; a null result falls back to legacy token resolution, wrapped as a
                // StringValue.
                var value = GetValue(TargetEntity, Attribute);
                if (value != null)
                {
                    return value;
                }
                else
                {
                    return new StringValue(LegacyTextResolver.GetAttribute(Attribute, TargetEntity, context));
                }
            }

            return null;
        }

        /// <summary>
        /// Same shape as ADD but subtracts the inner value from the attribute: SUB(DIV(total, 2),
        /// total) with total 30 gives 30 - 15 = 15.
        /// </summary>
        private DecimalValue ProcessSubExpression(Match Match, IExportable Entity)
        {
            DecimalValue innerValue = ProcessInnerExpression(Match.Groups["expression"].Value, Entity);
            if (innerValue == null)
            {
                return null;
            }

            string Attribute = Match.Groups["attribute"].Value;
            var value = ResolveAttributeValue(Entity, Attribute);
            if (value is DecimalValue)
            {
                return new DecimalValue((value as DecimalValue).Value - innerValue.Value);
            }
            else if (value is IntegerValue)
            {
                return new DecimalValue((value as IntegerValue).Value - innerValue.Value);
            }

            return null;
        }

        private IAttributeReader ResolveAttributeReader(IExportable Entity)
        {
            // Matches the exact type or any subclass of a key; an unregistered type gives null,
            // and a type matching more than one key makes SingleOrDefault throw.
            return readerCollection.SingleOrDefault(x =>
            Entity.GetType().IsSubclassOf(x.Key) || x.Key == Entity.GetType()).Value;
        }

        private IValue ResolveAttributeValue(IExportable entity, string name)
        {
            var attributeReader = ResolveAttributeReader(entity);
            if (attributeReader != null)
            {
                // The pattern is not anchored, so a call anywhere in the name is used; its
                // lower-cased name and arguments go to the reader, and its result is returned even
                // when null, skipping the @ fallback.
                Match functionExpressionMatch = Regex.Match(name, FunctionPattern);
                if (functionExpressionMatch.Success)
                {
                    return attributeReader.GetValue(entity, functionExpressionMatch.Groups[1].Value.ToLower(), GetParameters(functionExpressionMatch));
                }

                // Plain names are passed lower-cased, so the template's casing does not affect
                // reader lookups.
                var value = attributeReader.GetValue(entity, name.ToLower());
                if (value != null)
                {
                    return value;
                }
            }

            // Parameter references are tried only after the reader returns nothing or when the
            // entity type has no reader.
            if (name.StartsWith("@"))
            {
                return GetParameterValue(name.Substring(1));
            }

            return null;
        }

        private IList<IExportable> ResolveCollection(IExportable Entity, string Source)
        {
            return this.collectionResolver.Resolve(Entity, Source);
        }

        private IExportable ResolveSelectSource(IExportable entity, string Source)
        {
            var match = this.FindFirstExpression(Source);
            if (match.Success)
            {
                return ProcessFirstExpression(match, entity);
            }

            // The hard cast throws if the related object is not IExportable; a null related object
            // passes through as null.
            return (IExportable)entity.GetRelatedObject(Source);
        }
    }
}
