/*
 * One node of the category tree that DefinitionRepository builds: Id and Name come from the row,
 * and ChildCollection holds the nodes whose ParentId equals this Id, empty for a leaf.
 */
namespace Ralvaro.Platform
{
    using System.Collections.Generic;

    public class IntegrationAukroCategoryDefinition
    {
        public int Id { get; }

        public string Name { get; }

        public IEnumerable<IntegrationAukroCategoryDefinition> ChildCollection { get; }

        public IntegrationAukroCategoryDefinition(int id, string name, IEnumerable<IntegrationAukroCategoryDefinition> childCollection)
        {
            this.Id = id;
            this.Name = name;
            this.ChildCollection = childCollection;
        }
    }
}
