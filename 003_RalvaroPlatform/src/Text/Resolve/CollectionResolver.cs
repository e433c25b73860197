/*
 * Resolves a named collection of exportable objects for an entity. The entity's runtime type picks
 * one reader. The name is passed straight to that reader or, in the form WHERE(source, attr
 * BETWEEN @from AND @to), used to fetch source and keep only the items whose attr falls in an
 * inclusive range taken from the parameters. When no reader fits or the reader returns null, the
 * entity's own GetRelatedObjects is asked instead.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Models;
using Ralvaro.Platform.Text.Resolve.CollectionReaders;
using Ralvaro.Platform.Text.Resolve.Values;

using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace Ralvaro.Platform.Text.Resolve
{
    public class CollectionResolver : ICollectionResolver
    {
        private const string WherePattern = @"WHERE *\( *(?<source>\w+) *, *(?<condition>.+) *\)";

        private readonly Database.Context context;
        private readonly IDictionary<string, IValue> parameters;
        private readonly IDictionary<Type, ICollectionReader> readers;

        public CollectionResolver(Database.Context context)
            : this(context, new Dictionary<string, IValue>())
        {
        }

        public CollectionResolver(Database.Context context, IDictionary<string, IValue> parameters)
        {
            this.context = context;
            this.parameters = parameters;
            // If an entity matched two keys by exact type or subclass, the SingleOrDefault lookup
            // in Resolve would throw.
            this.readers = new Dictionary<Type, ICollectionReader>
            {
                { typeof(Invoice), new InvoiceCollectionReader(context) },
                { typeof(IntegrationAukroOffer), new IntegrationAukroOfferCollectionReader(context) },
                { typeof(Database.Sell), new SellCollectionReader(context) },
                { typeof(Database.Product), new ProductCollectionReader(context) },
                { typeof( EntityCollectionModel ), new EntityCollectionModelCollectionReader() },
                { typeof( ProductParameterModel ), new ProductParameterModelCollectionReader( context ) }
            };
        }

        public IList<IExportable> Resolve(IExportable entity, string name)
        {
            // Matches on the exact type or any subclass of a key, so derived instances share their
            // base type's reader.
            ICollectionReader reader = readers.SingleOrDefault(x => entity.GetType() == x.Key || entity.GetType().IsSubclassOf(x.Key)).Value;

            if (reader != null)
            {
                IList<IExportable> result = this.Resolve(entity, name, reader);

                if (result != null)
                {
                    return result;
                }
            }

            // Reached for types without a reader and for names the reader does not know.
            return entity.GetRelatedObjects(name, this.context);
        }

        private BetweenConstraint GetConstraint(string Condition)
        {
            Match match = Regex.Match(Condition, @"(\w+) +BETWEEN +@(\w+) +AND +@(\w+)");

            if (match.Success)
            {
                return new BetweenConstraint
                {
                    Attribute = match.Groups[1].Value,
                    FromValue = this.parameters[match.Groups[2].Value],
                    ToValue = this.parameters[match.Groups[3].Value]
                };
            }
            else
            {
                throw new ArgumentException(String.Format("Podmínka \"{0}\" není platná.", Condition));
            }
        }

        private IList<IExportable> Resolve(IExportable Entity, string Name, ICollectionReader Reader)
        {
            Match match;

            match = Regex.Match(Name, WherePattern);

            if (match.Success)
            {
                string source = match.Groups["source"].Value;
                string condition = match.Groups["condition"].Value;

                BetweenConstraint constraint = this.GetConstraint(condition);

                // Keeps x when From <= value <= To, with both ends inclusive; with @from 5 and @to
                // 10, values 5 and 10 stay and 11 is dropped. The source must be a name the reader
                // knows, because its result is filtered directly.
                return Reader.GetCollection(Entity, source).Where(x => this.IsLessOrEqual(constraint.FromValue, x.GetValue(constraint.Attribute)) && this.IsGreaterOrEqual(constraint.ToValue, x.GetValue(constraint.Attribute))).ToList();
            }

            return Reader.GetCollection(Entity, Name);
        }

        /// <summary>
        /// Checks operand1 &gt;= operand2 according to the IValue's kind. The item's value must be
        /// a boxed DateTime, decimal or int to match, or the unboxing cast throws, and any other
        /// IValue kind throws NotSupportedException.
        /// </summary>
        private bool IsGreaterOrEqual(IValue operand1, object operand2)
        {
            if (operand1 is DateValue)
            {
                return (operand1 as DateValue).Value >= (DateTime)operand2;
            }
            else if (operand1 is DecimalValue)
            {
                return (operand1 as DecimalValue).Value >= (decimal)operand2;
            }
            else if (operand1 is IntegerValue)
            {
                return (operand1 as IntegerValue).Value >= (int)operand2;
            }
            else
            {
                throw new NotSupportedException();
            }
        }

        /// <summary>
        /// Mirrors IsGreaterOrEqual with &lt;=, and is used for the lower bound.
        /// </summary>
        private bool IsLessOrEqual(IValue operand1, object operand2)
        {
            if (operand1 is DateValue)
            {
                return (operand1 as DateValue).Value <= (DateTime)operand2;
            }
            else if ( operand1 is DecimalValue )
            {
                return (operand1 as DecimalValue).Value <= (decimal)operand2;
            }
            else if (operand1 is IntegerValue)
            {
                return (operand1 as IntegerValue).Value <= (int)operand2;
            }
            else
            {
                throw new NotSupportedException();
            }
        }
    }
}
