/*
 * Converts Version values to and from JSON strings for Newtonsoft.Json by writing the value's
 * string form and reading a dot-separated string back from its first two parts.
 */
using System;

using System.ComponentModel.DataAnnotations;

using Newtonsoft.Json;

namespace Ralvaro.Service.Api.Model
{
  public class VersionConverter : JsonConverter<Version>
  {
    public override void WriteJson(JsonWriter writer, Version value, Newtonsoft.Json.JsonSerializer serializer)
    {
	    writer.WriteValue(value.ToString());
    }

    public override Version ReadJson(JsonReader reader, Type objectType, Version existingValue, bool hasExistingValue, Newtonsoft.Json.JsonSerializer serializer)
    {
	    string[] values = ((string)reader.Value).Split(new[] { '.' });
	    // Only the first two parts are kept, so "2.5.1" becomes Version(2, 5); fewer than two
	    // parts, or a part outside short or byte range, throws.
	    return new Version(short.Parse(values[0]), byte.Parse(values[1]));
    }
  }
}
