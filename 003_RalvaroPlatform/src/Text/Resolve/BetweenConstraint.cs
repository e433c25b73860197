namespace Ralvaro.Platform.Text.Resolve
{
    /// <summary>
    /// Holds an attribute name with a lower and upper bound value.
    /// </summary>
    internal class BetweenConstraint
    {
        public string Attribute { get; set; }

        public IValue FromValue { get; set; }

        public IValue ToValue { get; set; }
    }
}
