/*
 * Records one use of a product unit in a service document. Load copies the unit's grade, package
 * and note into the usage, and Value reads and writes through to the unit.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

using Ralvaro.Model;

namespace Ralvaro.Platform.Database {
    [Table("product_serial_usage")]
    public class ProductUnitUsage : ProductSerialUsageBase {

        public int? IdProductSerial { get; set; }

        public virtual ProductUnit ProductUnit { get; set; }

        /// <summary>
        /// True when no usage of the same unit has a higher id, or when this usage still has id 0
        /// before saving.
        /// </summary>
        public bool IsLastUse { get { return !ProductUnit.ProductUnitUsageCollection.Where(x => x.Id > Id).Any() || Id == 0; } }

        [NotMapped]
        public string Value { get { return ProductUnit.Value; } set { ProductUnit.Value = value; } }

        public virtual void Load(string EntityType, object Entity, Context DB) {
            if (EntityType == "product_serial") {
                ProductUnit = (ProductUnit)Entity;
                Grade = ((ProductUnit)Entity).Grade;
                Package = ((ProductUnit)Entity).Package;
                Note = ((ProductUnit)Entity).Note;
            }
        }

        /// <summary>
        /// The copy shares the unit but keeps Id 0, so IsLastUse is true for it.
        /// </summary>
        public override ProductSerialUsageBase Copy() {
            return new ProductUnitUsage() {
                ProductUnit = ProductUnit,
                Grade = this.Grade,
                Package = this.Package,
                Note = this.Note
            };
        }

    }
}
