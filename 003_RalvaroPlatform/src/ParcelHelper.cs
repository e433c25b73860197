/*
 * Turns parcel data into display values: a unit's weight converted between grams and kilograms,
 * the recipient's name, and a Czech title for each parcel status.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;

namespace Ralvaro.Platform
{
    public static class ParcelHelper
    {
        /// <summary>
        /// The unit's weight in the given unit, e.g. 1500 g gives 1.5 kg.
        /// </summary>
        public static decimal GetWeight(ParcelUnit unit, WeightUnitType weightUnit)
        {
            if (unit.WeightUnit == weightUnit)
            {
                return unit.Weight;
            }

            // Any target other than the stored unit is handled as one of two cases: Kilogram
            // divides by 1000 and any other target multiplies, so 2 kg asked in grams gives 2000.
            return weightUnit == WeightUnitType.Kilogram ? unit.Weight / 1000 : unit.Weight * 1000;
        }

        /// <summary>
        /// The company when set, otherwise name and surname.
        /// </summary>
        public static string GetRecipientName(Parcel parcel)
        {
            // Trim removes the joining space when name or surname is empty, so a parcel with only
            // the surname "Smith" gives "Smith".
            return !string.IsNullOrEmpty(parcel.Company) ? parcel.Company : (parcel.Name + " " + parcel.Surname).Trim();
        }

        public static string GetStatusTitle(ParcelStatusType status)
        {
            switch (status)
            {
                case ParcelStatusType.Created:
                    return "Vytvořena";
                case ParcelStatusType.ReadyToSend:
                    return "K odeslání";
                case ParcelStatusType.Completed:
                    return "Odeslána";
                // A status without a title gives an empty string rather than throwing.
                default:
                    return string.Empty;
            }
        }
    }
}
