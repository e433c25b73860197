using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// A product's own delivery and payment pair; a null cost, next price or items per package
    /// leaves the marketplace shipment setting in force.
    /// </summary>
    [Table("product_delivery_and_payment_type")]
    public class ProductDeliveryAndPaymentType
    {
        [Key, Column(Order = 0), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public int ProductId { get; set; }

        [Key, Column(Order = 1), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public short DeliveryTypeId { get; set; }

        [Key, Column(Order = 2), DatabaseGenerated(DatabaseGeneratedOption.None)]
        public short PaymentTypeId { get; set; }

        public int? Cost { get; set; }

        public int? IntegrationAukroShipmentNextPrice { get; set; }

        public int? IntegrationAukroShipmentItemsInPackage { get; set; }
    }
}
