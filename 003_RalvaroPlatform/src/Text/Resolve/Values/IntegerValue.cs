/*
 * Wraps a long as an IValue. Format stays null unless given, the IValue ToString ignores it and
 * prints the plain number, and ToString(format) applies an explicit format.
 */
namespace Ralvaro.Platform.Text.Resolve.Values
{
    public class IntegerValue : IValue<long>
    {
        public string Format { get; set; }

        public long Value { get; set; }

        public IntegerValue(long value)
        {
            this.Value = value;
        }

        public IntegerValue(long value, string format)
            : this(value)
        {
            this.Format = format;
        }

        string IValue.ToString()
        {
            return this.Value.ToString();
        }

        public string ToString(string format)
        {
            return this.Value.ToString(format);
        }
    }
}
