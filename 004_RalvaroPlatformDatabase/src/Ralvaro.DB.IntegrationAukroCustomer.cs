/*
 * Maps a marketplace buyer. The Id comes from outside and is not generated. The buyer is linked to
 * a local Customer through the nullable IdCustomer.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_aukro_customer")]
    public class IntegrationAukroCustomer
    {
        [DatabaseGenerated(DatabaseGeneratedOption.None)]
        public long Id { get; set; }
        /// <summary>
        /// Nullable, so a buyer can be stored before any Customer is matched to it.
        /// </summary>
        public int? IdCustomer { get; set; }
        [StringLength(50)]
        public string Username { get; set; } = string.Empty;
        [StringLength(32)]
        public string Hash { get; set; } = string.Empty;

        #region ### Relations ###

        public virtual Customer Customer { get; set; }

        #endregion
    }
}
