/*
 * Builds a parcel type label prefixed by its carrier, preferring the carrier's abbreviation when
 * it is not blank, e.g. abbreviation "XY" and type "Box" give "XY: Box".
 */
using Ralvaro.Platform.Database;
using System.Data.Entity;

namespace Ralvaro.Platform
{
    public static class SettingHelper
    {
        public static string GetParcelCarrierWithTypeTitle(ParcelType model)
        {
            if (!string.IsNullOrWhiteSpace(model.ParcelCarrier.TitleAbbreviation))
            {
                return model.ParcelCarrier.TitleAbbreviation + ": " + model.Title;
            }
            else
            {
                return model.ParcelCarrier.Title + ": " + model.Title;
            }
        }
    }
}
