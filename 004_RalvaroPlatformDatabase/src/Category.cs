/*
 * Maps a category tree to the category table. Each row points to its parent and holds its child
 * categories, shop category links and parameters.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("category")]
    public class Category
    {
        /// <summary>
        /// All three collections start empty, so a new category can take children and links before
        /// saving.
        /// </summary>
        public Category()
        {
            this.ChildCollection = new HashSet<Category>();
            this.IntegrationShopCategoryCollection = new HashSet<IntegrationShopCategory>();
            this.ParameterCollection = new HashSet<ProductParameter>();
        }

        public int Id { get; set; }

        public string Title { get; set; }

        public int? IdParent { get; set; }

        public int? IntegrationAukroCategoryId { get; set; }

        [NotMapped]
        public int Depth
        {
            // Counts the parent steps up to a root: a root is 0, its child 1 and a grandchild 2.
            // Each step reads Parent, so Parent must be available whenever IdParent has a value.
            get
            {
                if (this.IdParent.HasValue)
                {
                    return 1 + this.Parent.Depth;
                }
                else
                {
                    return 0;
                }
            }
        }

        [ForeignKey("IdParent")]
        public virtual Category Parent { get; set; }


        [ForeignKey("IntegrationAukroCategoryId")]
        public virtual IntegrationAukroCategory IntegrationAukroCategory { get; set; }

        public virtual HashSet<Category> ChildCollection { get; set; }

        public virtual HashSet<IntegrationShopCategory> IntegrationShopCategoryCollection { get; set; }

        /// <summary>
        /// The parameters the category gives its products (ProductParameter.CategoryId).
        /// </summary>
        public virtual HashSet<ProductParameter> ParameterCollection { get; set; }
    }
}
