/*
 * Maps attribute names to lambdas that read a parcel and wrap the result in a typed value for text
 * resolution. A lookup is an exact-name match against a table built once in the constructor.
 * Unknown names return null, and so does every call to the parameterised overload. Attributes
 * derived from units read only the first unit and return null when the parcel has none. The
 * integration_czechpost_ entries change their output with IdParcelType, using a small code table.
 */
using System.Collections.Generic;
using System.Linq;
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Helpers;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    internal class ParcelAttributeReader
        : IAttributeReader
    {
        /// <summary>
        /// The Entity Framework system context
        /// </summary>
        private readonly Database.Context Context;

        /// <summary>
        /// The different attributes
        /// </summary>
        private readonly IDictionary<string, System.Func<Parcel, IValue>> AttributeCollection;

        /// <summary>
        /// Maps parcel type ids to codes for integration_czechpost_parcel_type. Any other id, or a
        /// null id, yields an empty string.
        /// </summary>
        private readonly IDictionary<int, string> IntegrationCzechPostParcelType = new Dictionary<int, string>
        {
            {4, "NP"},
            {5, "DR"}
        };

        /// <summary>
        /// Initializes a new instance of the <see cref="ParcelAttributeReader" /> class.
        /// </summary>
        /// <param name="Context">The Entity Framework system context.</param>
        public ParcelAttributeReader(Database.Context Context)
        {
            this.Context = Context;

            // cashinword converts Cash with Convert.ToInt32, which rounds to the nearest integer
            // with ties to even, so 12.5 becomes 12 and 13.5 becomes 14 before the words are
            // built. full_name prefers Company; otherwise Name and Surname are joined and trimmed,
            // so a missing surname leaves no trailing space.
            AttributeCollection = new Dictionary<string, System.Func<Database.Parcel, IValue>>
            {
                {
                    "account", x => new StringValue(x.Account)
                },
                {
                    "bank", x => new StringValue(x.Bank)
                },
                {
                    "barcode", x =>
                    {
                        // When Units is empty, barcode and the other unit attributes return null
                        // rather than an empty value, so callers see the same result as for an
                        // unknown name.
                        if (!x.Units.Any())
                        {
                            return null;
                        }

                        return new StringValue(x.Units.First().Code);
                    }
                },
                {
                    "cash", x => new DecimalValue(x.Cash)
                },
                {
                    "cashinword", x => new StringValue(NumberHelper.NumberToWords(System.Convert.ToInt32(x.Cash)))
                },
                {
                    "city", x => new StringValue(x.City)
                },
                {
                    "company", x => new StringValue(x.Company)
                },
                {
                    "country", x => new StringValue(x.Country?.Name ?? string.Empty)
                },
                {
                    "email", x => new StringValue(x.Email)
                },
                {
                    "full_name", x => new StringValue(!string.IsNullOrEmpty(x.Company) ? x.Company : (x.Name + " " + x.Surname).Trim())
                },
                {
                    "id", x => new IntegerValue(x.Id)
                },
                {
                    "name", x => new StringValue(x.Name)
                },
                {
                    "phone", x => new StringValue(x.Phone)
                },
                {
                    "postage", x => new DecimalValue(x.Postage)
                },
                {
                    "price", x => new DecimalValue(x.Price)
                },
                {
                    "street", x => new StringValue(x.Street)
                },
                {
                    "surname", x => new StringValue(x.Surname)
                },
                {
                    "unit_count", x => new IntegerValue(x.Units.Count)
                },
                {
                    "variab", x => new StringValue(x.Variab)
                },
                {
                    "weight", x =>
                    {
                        if (!x.Units.Any())
                        {
                            return null;
                        }

                        return new DecimalValue(x.Units.First().Weight);
                    }
                },
                {
                    "weight_gram", x =>
                    {
                        if (!x.Units.Any())
                        {
                            return null;
                        }

                        // The gram and kilogram variants convert the first unit's weight through
                        // ParcelHelper. The plain weight attribute returns the raw value in
                        // whatever unit weightunit reports.
                        return new DecimalValue(ParcelHelper.GetWeight(x.Units.First(), WeightUnitType.Gram));
                    }
                },
                {
                    "weight_kilogram", x =>
                    {
                        if (!x.Units.Any())
                        {
                            return null;
                        }

                        return new DecimalValue(ParcelHelper.GetWeight(x.Units.First(), WeightUnitType.Kilogram));
                    }
                },
                {
                    "weightunit", x =>
                    {
                        if (!x.Units.Any())
                        {
                            return null;
                        }

                        return new StringValue(x.Units.First().WeightUnit.ToString());
                    }
                },
                {
                    "zip", x => new StringValue(x.Zip)
                },
                 {
                    "integration_aukro_item_id", x =>  GetIntegrationAukroItemId(x)
                },
                {
                    "integration_czechpost_city", x =>
                    {
                        // A null IdParcelType or type 4 blanks the city, while type 5 and any
                        // other id pass the parcel's city through. The street entry below follows
                        // the same rule.
                        return new Values.StringValue((x.IdParcelType == null || x.IdParcelType == 4) ? System.String.Empty : x.City);
                    } },
                {
                    "integration_czechpost_parcel_type", x =>
                    {
                        // The key is checked before indexing, so ids outside the table never
                        // throw. For example, IdParcelType 5 gives "DR" and 7 gives an empty
                        // string.
                        return new Values.StringValue((x.IdParcelType == null || !IntegrationCzechPostParcelType.ContainsKey((int)x.IdParcelType)) ? System.String.Empty : IntegrationCzechPostParcelType[(int)x.IdParcelType]);
                    } },
                {
                    "integration_czechpost_street", x =>
                    {
                        return new Values.StringValue((x.IdParcelType == null || x.IdParcelType == 4) ? System.String.Empty : x.Street);
                    } }
            };
        }

        private IValue GetIntegrationAukroItemId(Parcel x)
        {
            // The chain stops with a null id at a missing sell, an empty item collection or an
            // empty deal collection. Only the first item and its first deal are consulted.
            var itemId = x.Sell?.ItemCollection.FirstOrDefault()?.IntegrationAukroDealCollection.FirstOrDefault()?.IntegrationAukroItemId;
            if (!itemId.HasValue)
            {
                return null;
            }

            return new IntegerValue(itemId.Value);
        }

        /// <summary>
        /// Gets the value of the attribute.
        /// </summary>
        /// <param name="entity">The entity.</param>
        /// <param name="name">The name of the attribute.</param>
        /// <returns>
        /// The value.
        /// </returns>
        public IValue GetValue(object entity, string name)
        {
            // The cast to Parcel happens only when the name is found, so an unknown name returns
            // null for any entity object.
            return this.AttributeCollection.ContainsKey(name) ? this.AttributeCollection[name].Invoke((Database.Parcel)entity) : null;
        }

        /// <summary>
        /// Gets the value from the method.
        /// </summary>
        /// <param name="Entity">The entity.</param>
        /// <param name="Name">The name.</param>
        /// <param name="Parameters">The parameters.</param>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            // No functions are defined for parcels, so the parameters are never inspected.
            return null;
        }
    }
}
