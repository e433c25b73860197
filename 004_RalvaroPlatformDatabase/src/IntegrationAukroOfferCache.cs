using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database {
	/// <summary>
	/// Lokální cache aukro nabídky, aby se netahali zbytečně data z API.
	/// </summary>
	[Table("cache_integration_aukro_offer")]
	public class IntegrationAukroOfferCache {
		/// <summary>
		/// By EF convention this single int key is database-generated.
		/// </summary>
		[Key]
		public int Id { get; set; }

		public int CategoryId { get; set; }
	}
}
