/*
 * Immutable copy of a payment type row; DefinitionRepository fills Name from the row's Value
 * column and keeps its byte Sequence.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Platform.Database;

    public class PaymentTypeDefinition
    {
        public short Id { get; }

        public string Name { get; }

        public byte Sequence { get; }

        public PaymentTypeDefinition(short id, string name, byte sequence)
        {
            this.Id = id;
            this.Name = name;
            this.Sequence = sequence;
        }
    }
}
