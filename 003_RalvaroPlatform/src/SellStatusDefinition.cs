/*
 * Immutable copy of a sell status row; DefinitionRepository fills Name from the Value column and
 * Color from ColorRgb, and keeps the byte Sequence as stored.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Platform.Database;
    using System.Drawing;

    public class SellStatusDefinition
    {
        public short Id { get; }
        
        public string Name { get; }

        public Color Color { get; }

        public byte Sequence { get; }

        public SellStatusDefinition(short id, string name, Color color, byte sequence)
        {
            this.Id = id;
            this.Name = name;
            this.Color = color;
            this.Sequence = sequence;
        }
    }
}
