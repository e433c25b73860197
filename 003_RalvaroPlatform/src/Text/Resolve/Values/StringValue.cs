/*
 * Wraps a string as an IValue, and ToString returns the wrapped text itself.
 */
namespace Ralvaro.Platform.Text.Resolve.Values
{
    class StringValue : IValue<string>
    {
        public string Value { get; set; }

        public StringValue(string Value)
        {
            this.Value = Value;
        }

        public override string ToString()
        {
            return this.Value.ToString();
        }
    }
}
