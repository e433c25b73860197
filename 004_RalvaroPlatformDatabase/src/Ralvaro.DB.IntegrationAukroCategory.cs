/*
 * Maps a marketplace category tree from a definition view, with each node's parent, children,
 * parameter definitions and optional local setting. GetParameterFields walks up through Parent and
 * collects parameter definitions from the root down to this node.
 */
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_integration_aukro_category")]
    public class IntegrationAukroCategory
    {
        public int Id { get; set; }
        public int? ParentId { get; set; }
        public string Name { get; set; }

        public virtual IntegrationAukroCategory Parent { get; set; }
        /// <summary>
        /// Setting is joined on this category's own Id.
        /// </summary>
        [ForeignKey("Id")]
        public virtual IntegrationAukroCategorySetting Setting { get; set; }
        public virtual HashSet<IntegrationAukroCategoryParameter> CategoryParameterCollection { get; set; }
        public virtual HashSet<IntegrationAukroCategory> ChildCollection { get; set; }

        public IntegrationAukroCategory()
        {
            CategoryParameterCollection = new HashSet<IntegrationAukroCategoryParameter>();
            ChildCollection = new HashSet<IntegrationAukroCategory>();
        }

        /// <summary>
        /// Recurses through Parent first, so ancestor parameters come before this node's. For
        /// example, root parameters {A} and child parameters {B} give [A, B] when called on the
        /// child. Duplicates are not removed, and the parent chain must end at a node with no
        /// parent.
        /// </summary>
        public IEnumerable<IntegrationAukroCategoryParameter> GetParameterFields()
        {
            List<IntegrationAukroCategoryParameter> parameters = new List<IntegrationAukroCategoryParameter>();

            if (Parent != null)
            {
                parameters.AddRange(Parent.GetParameterFields());
            }

            parameters.AddRange(CategoryParameterCollection);

            return parameters;
        }
    }
}
