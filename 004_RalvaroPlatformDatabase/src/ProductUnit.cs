/*
 * Tracks one physical unit of a product and works out whether it is in stock from the buy items,
 * sell items and service usages linked to it. The constructor creates every collection, so
 * Quantity can be read on a new, unsaved unit without null checks.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

using Ralvaro.Model;

namespace Ralvaro.Platform.Database {
    [Table("product_unit")]
    public class ProductUnit : ProductUnitBase {

        public ProductUnit() {
            BuyItemUnitCollection = new HashSet<BuyItemUnit>();
            ProductUnitUsageCollection = new BindingList<ProductUnitUsage>();
            SellItemUnitCollection = new HashSet<SellItemUnit>();
        }

        public int ProductId {
            get;
            set;
        }

        public virtual Product Product {
            get;
            set;
        }

        public virtual HashSet<BuyItemUnit> BuyItemUnitCollection {
            get;
            set;
        }

        public virtual BindingList<ProductUnitUsage> ProductUnitUsageCollection {
            get;
            set;
        }

        public virtual HashSet<SellItemUnit> SellItemUnitCollection {
            get;
            set;
        }

        public int Quantity {
            get {
                // Incoming movements minus outgoing ones: one stocked buy, one out-of-stock sale
                // and one customer-service intake give 1 + 1 - 1 = 1. A buy or sell item with no
                // parent order still counts. A usage with both an in and an out link counts on
                // both sides.
                var in_buy = BuyItemUnitCollection.Count(x => x.BuyItem.Buy == null || x.BuyItem.Buy.Status.Stock == BuyStatusStockType.Stock);
                var out_sell = SellItemUnitCollection.Count(x => x.SellItem.Sell == null || x.SellItem.Sell.Status.OutOfStock);
                var in_servis_customer = ProductUnitUsageCollection.Where(U => U.ServisCustomerItemIn != null).Count();
                var out_servis_customer = ProductUnitUsageCollection.Where(U => U.ServisCustomerItemOut != null).Count();
                var in_servis_dealer = ProductUnitUsageCollection.Where(U => U.ServisDealerItemIn != null).Count();
                var out_servis_dealer = ProductUnitUsageCollection.Where(U => U.ServisDealerItemOut != null).Count();

                return in_buy + in_servis_customer + in_servis_dealer - (out_sell + out_servis_customer + out_servis_dealer);
            }
        }
    }
}
