/*
 * Stores one product title per language; the row key is the product id plus the language, and the
 * caller sets both key values.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

using Ralvaro.Model;

namespace Ralvaro.Platform.Database {
	[Table("product_title")]
	public class ProductTitle {
		[Key, Column(Order = 0), DatabaseGenerated(DatabaseGeneratedOption.None)]
		public int IdProduct { get; set; }

		[Key, Column(Order = 1), DatabaseGenerated(DatabaseGeneratedOption.None)]
		public LanguageType IdLanguage { get; set; }

		public virtual Product Product { get; set; }

		/// <summary>
		/// Starts as an empty string rather than null and is capped at 255 characters.
		/// </summary>
		[StringLength(255)]		public string Title { get; set; } = string.Empty;
	}
}
