/*
 * Gives named sell-form fields fixed integer values, with gaps between the numbers.
 */
namespace Ralvaro.Platform.Integration.Aukro {

    public enum SellFormField {
        Title = 1,
        Category = 2,
        Quantity = 5,
        StartingPrice = 6,
        BuyNowPrice = 8,
        Propagation = 15,
        Description = 24,
    }
}
