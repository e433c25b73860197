/*
 * Immutable copy of a customer servis status row; DefinitionRepository fills Name from Value and
 * Color from ColorRgb, with no sequence.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Model;
    using System.Drawing;

    public class ServisCustomerStatusDefinition
    {
        public short Id { get; }

        public string Name { get; }

        public Color Color { get; }

        public ServisCustomerStatusDefinition(short id, string name, Color color)
        {
            this.Id = id;
            this.Name = name;
            this.Color = color;
        }
    }
}
