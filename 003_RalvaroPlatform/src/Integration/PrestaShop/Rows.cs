namespace Ralvaro.Platform.Integration.PrestaShop
{
    /// <summary>
    /// Row for the stock_available table; a product-level row has combination id 0.
    /// </summary>
    public class StockAvailable
    {
        public int id_stock_available { get; set; }
        public int id_product { get; set; }
        public int id_product_attribute { get; set; }
        public int quantity { get; set; }
    }

    /// <summary>
    /// Row for the address table; the id stays null until PostAddressAsync fills it.
    /// </summary>
    public class Address
    {
        public int? id_address { get; set; }
    }

    /// <summary>
    /// Row for the category table; the id stays null until PostCategoryAsync fills it.
    /// </summary>
    public class Category
    {
        public int? id_category { get; set; }
    }

    /// <summary>
    /// Row for the customer table; the id stays null until PostCustomerAsync fills it.
    /// </summary>
    public class Customer
    {
        public int? id_customer { get; set; }
    }

    /// <summary>
    /// Row for the orders table; the id stays null until PostOrderAsync fills it.
    /// </summary>
    public class Order
    {
        public int? id_order { get; set; }
    }

    /// <summary>
    /// Row for the order_detail table; the id stays null until PostOrderDetailAsync fills it.
    /// </summary>
    public class OrderDetail
    {
        public int? id_order_detail { get; set; }
    }
}
