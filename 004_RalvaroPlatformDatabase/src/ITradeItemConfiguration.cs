/*
 * Contract for rows tying a short quantity to a trade item id.
 */
namespace Ralvaro.Platform.Database
{
    public interface ITradeItemConfiguration
    {
        int Id { get; set; }

        int IdTradeItem { get; set; }

        short Quantity { get; set; }
    }
}
