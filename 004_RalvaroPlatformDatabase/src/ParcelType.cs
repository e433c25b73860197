/*
 * A shipping type belonging to one carrier. IdCarrier is a short, matching ParcelCarrier's short
 * Id, and the type's own id is generated.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    [Table("parcel_type")]
    public class ParcelType
    {
        [StringLength(32)]
        public string Title { get; set; } = string.Empty;

        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }

        public short IdCarrier { get; set; }

        public virtual ParcelCarrier ParcelCarrier { get; set; }
    }
}
