/*
 * Serializes decimals as whole-number raw JSON values, e.g. 199.6 becomes 200, and reads them back
 * with Convert.ToDecimal.
 */
using Newtonsoft.Json;
using System;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroPriceConverter : JsonConverter<decimal>
    {
        public override void WriteJson(JsonWriter writer, decimal value, JsonSerializer serializer)
        {
            writer.WriteRawValue(value.ToString("0"));
        }

        public override decimal ReadJson(JsonReader reader, Type objectType, decimal existingValue, bool hasExistingValue, JsonSerializer serializer)
        {
            return Convert.ToDecimal(reader.Value);
        }
    }
}
