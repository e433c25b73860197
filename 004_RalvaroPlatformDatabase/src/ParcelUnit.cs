/*
 * One package of a parcel, with code, weight and three dimensions, each with its own unit enum,
 * and an optional link to a ProductParcel. The numbers are stored as given, with no conversion
 * between units.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    [Table("parcel_unit")]
    public class ParcelUnit
    {
        public int Id { get; set; }

        public int IdParcel { get; set; }

        public int? IdProductParcel { get; set; }

        [StringLength(50)]
        public string Code { get; set; } = string.Empty;

        public decimal Weight { get; set; }

        public WeightUnitType WeightUnit { get; set; }

        public decimal SizeWidth { get; set; }

        public decimal SizeHeight { get; set; }

        public decimal SizeDepth { get; set; }

        public SizeUnitType SizeUnit { get; set; }

        public virtual Parcel Parcel { get; set; }

        [ForeignKey("IdProductParcel")]
        public virtual ProductParcel ProductParcel { get; set; }
    }
}
