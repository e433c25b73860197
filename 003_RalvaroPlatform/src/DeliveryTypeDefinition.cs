/*
 * Immutable copy of one delivery type row, built by DefinitionRepository with the name from
 * SellHelper.GetDeliveryTitle and Enabled and Sequence kept as stored.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Platform.Database;

    public class DeliveryTypeDefinition
    {
        public short Id { get; }

        public string Name { get; }

        public bool Enabled { get; }

        public int Sequence { get; }

        public DeliveryTypeDefinition(short id, string name, bool enabled, int sequence) 
        {
            this.Id = id;
            this.Name = name;
            this.Enabled = enabled;
            this.Sequence = sequence;
        }
    }
}
