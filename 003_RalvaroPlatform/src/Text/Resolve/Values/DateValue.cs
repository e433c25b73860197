/*
 * Wraps a DateTime as an IValue. The parameterless ToString uses Format, which defaults to the
 * short-date pattern "d" unless the second constructor sets it, while ToString(format) overrides
 * it per call.
 */
using System;

namespace Ralvaro.Platform.Text.Resolve.Values
{
    public class DateValue : IValue<DateTime>
    {
        public DateTime Value { get; set; }

        public string Format { get; set; } = "d";

        public DateValue(DateTime Value)
        {
            this.Value = Value;
        }

        public DateValue(DateTime Value, string Format)
            : this(Value)
        {
            this.Format = Format;
        }

        public override string ToString()
        {
            return this.ToString(this.Format);
        }

        public string ToString(string format)
        {
            return this.Value.ToString(format);
        }
    }
}
