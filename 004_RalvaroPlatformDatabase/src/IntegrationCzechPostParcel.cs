/*
 * Ties a parcel to a transaction through a byte-array TransactionId, the same type as the key of
 * IntegrationCzechPostTransaction. The Id is set by the caller, not the database.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_czechpost_parcel")]
    public class IntegrationCzechPostParcel
    {
        [Key, DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int Id { get; set; }

        public byte[] TransactionId { get; set; }


        public virtual Parcel Parcel { get; set; }
    }
}
