/*
 * Wraps a decimal as an IValue with Format defaulting to two decimals ("f2"), which is used by
 * ToString(). ToString(format) takes a format per call, while ToString(CultureInfo) ignores Format
 * and uses that culture with the default number format.
 */
using System.Globalization;

namespace Ralvaro.Platform.Text.Resolve.Values
{
    public class DecimalValue : IValue<decimal>
    {
        public decimal Value { get; set; }

        public string Format { get; set; } = "f2";

        public DecimalValue(decimal Value)
        {
            this.Value = Value;
        }

        public DecimalValue(decimal Value, string Format)
            : this(Value)
        {
            this.Format = Format;
        }

        public override string ToString()
        {
            return ToString(this.Format);
        }

        public string ToString(string format)
        {
            return this.Value.ToString(format);
        }

        public string ToString(CultureInfo cultureInfo)
        {
            return this.Value.ToString(cultureInfo);
        }
    }
}
