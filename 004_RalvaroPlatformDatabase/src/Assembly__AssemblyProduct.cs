/*
 * Maps an assembly and its product lines to the assembly and assembly_product tables. Each
 * AssemblyProduct row joins one Assembly to one Product with a quantity, and an Assembly also
 * lists its SellItem rows.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("assembly")]
    public class Assembly
    {
        public int Id { get; set; }

        [StringLength(255)]
        public string Title { get; set; } = string.Empty;

        public virtual IList<AssemblyProduct> AssemblyProduct { get; set; }

        public virtual IList<SellItem> SellItem { get; set; }

        /// <summary>
        /// Both collections start empty, so a new assembly can take lines before it is saved.
        /// </summary>
        public Assembly()
        {
            this.AssemblyProduct = new List<AssemblyProduct>();
            this.SellItem = new List<SellItem>();
        }
    }

    [Table("assembly_product")]
    public class AssemblyProduct
    {
        [Key]
        [Column(Order = 0)]
        public int IdAssembly { get; set; }

        [Key]
        [Column(Order = 1)]
        public int IdProduct { get; set; }

        public virtual Assembly Assembly { get; set; }

        public virtual Product Product { get; set; }

        public decimal Quantity { get; set; } = 1;
    }
}
