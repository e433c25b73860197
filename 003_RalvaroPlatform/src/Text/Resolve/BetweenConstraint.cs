namespace Ralvaro.Platform.Text.Resolve
{
    /// <summary>
    /// Holds an attribute name with a lower and upper bound of any type.
    /// </summary>
    internal class BetweenConstraint
    {
        public string Attribute { get; set; }

        public object FromValue { get; set; }

        public object ToValue { get; set; }
    }
}
