/*
 * Builds invoice lines from invoice or sell lines, pricing each for the target invoice type. A VAT
 * record is attached when the first Setting row says the owner pays VAT. The source VAT record is
 * reused only when the price is unchanged. Otherwise VAT is recomputed from the new price at the
 * source rate, or at the configured sell item rate when the source has none.
 */
using System;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database.Factories
{
    public class InvoiceItemFactory
    {
        #region Create methods
        public InvoiceItem Create(InvoiceItem source, InvoiceType type, Context context)
        {
            Setting setting = context.Setting.First();

            InvoiceItem result = context.InvoiceItem.Create();
            // Copies title, quantity and sell link; price and VAT are set afterwards.
            MapItem(source, result);

            result.Price = GetPrice(source, type);

            if (setting.OwnerIsVatPayer)
            {
                if (source.InvoiceItemVat != null)
                {
                    // Under a credit type any nonzero price changes sign, so VAT is recomputed.
                    // For example, -121 at rate 21 gives a base of -100 and VAT of -21.
                    if (source.Price == result.Price)
                    {
                        result.InvoiceItemVat = CreateItemVat(source.InvoiceItemVat, context);
                    }
                    else
                    {
                        result.InvoiceItemVat = CreateItemVat(result.Price, source.InvoiceItemVat.Rate, context);
                    }
                }
                else
                {
                    result.InvoiceItemVat = CreateItemVat(result.Price, setting.SellItemVatRate, context);
                }
                // Back-link tying the VAT record to its line.
                result.InvoiceItemVat.InvoiceItem = result;
            }
            return result;
        }

        public InvoiceItem Create(SellItem source, InvoiceType type, Context context)
        {
            Setting setting = context.Setting.First();

            InvoiceItem result = context.InvoiceItem.Create();
            result.Title = source.Title;
            result.Price = GetPrice(source, type, context);
            // Convert.ToInt16 throws OverflowException for quantities outside the short range.
            result.Quantity = Convert.ToInt16(source.Quantity);
            result.Sequence = source.Sequence;
            // Keeps a link to the originating sell line.
            result.SellItem = source;

            if (setting.OwnerIsVatPayer)
            {
                if (source.SellItemVat != null)
                {
                    if(source.Price == result.Price)
                    {
                        result.InvoiceItemVat = CreateItemVat(source.SellItemVat, context);
                    }
                    else
                    {
                        result.InvoiceItemVat = CreateItemVat(result.Price, source.SellItemVat.Rate, context);
                    }
                }
                else
                {
                    result.InvoiceItemVat = CreateItemVat(result.Price, setting.SellItemVatRate, context);
                }
                result.InvoiceItemVat.InvoiceItem = result;
            }
            return result;
        }

        private InvoiceItemVat CreateItemVat(InvoiceItemVat source, Context context)
        {
            InvoiceItemVat result = context.InvoiceItemVat.Create();
            MapItemVat(source, result, context);
            return result;
        }

        private InvoiceItemVat CreateItemVat(SellItemVat source, Context context)
        {
            InvoiceItemVat result = context.InvoiceItemVat.Create();
            MapItemVat(source, result, context);
            return result;
        }

        private InvoiceItemVat CreateItemVat(decimal price, byte rate, Context context)
        {
            InvoiceItemVat result = context.InvoiceItemVat.Create();
            result.IsIncluded = true;
            result.Rate = rate;
            // Price includes VAT: at rate 21, 121 gives base 100 and VAT 21. At rate 0, base is the
            // whole price and VAT is 0.
            result.Base = rate > 0 ? price / (1 + (rate / 100m)) : price;
            result.Vat = price - result.Base;
            return result;
        }

        private decimal GetPrice(InvoiceItem source, InvoiceType type)
        {
            if (type == InvoiceType.Credit)
            {
                return -source.Price;
            }
            return source.Price;
        }


        /// <summary>
        /// For a proforma, the price is the product's fixed Deposit when set. Otherwise it is the
        /// configured percent of the price: 1000 at 30 gives 300. Math.Round on a decimal rounds
        /// midpoints to even, so 1001 at 50 is 500.5 and gives 500. A credit negates the price;
        /// other types keep it.
        /// </summary>
        private decimal GetPrice(SellItem source, InvoiceType type, Context context)
        {
            Setting setting = context.Setting.First();
            switch (type)
            {
                case InvoiceType.Proforma:
                    // A missing product and a null Deposit both fall through to the percent rule.
                    if (source.Product != null)
                    {
                        if (source.Product.Deposit.HasValue)
                        {
                            return source.Product.Deposit.Value;
                        }
                    }
                    return Math.Round(source.Price * setting.InvoiceProformaPercent / 100);

                case InvoiceType.Credit:
                    return -source.Price;


            }
            return source.Price;
        }
        #endregion

        #region Mapping methods
        private void MapItem(InvoiceItem source, InvoiceItem destination)
        {
            destination.Title = source.Title;
            destination.Quantity = source.Quantity;
            destination.SellItem = source.SellItem;
        }

        /// <summary>
        /// Copies all four VAT fields unchanged.
        /// </summary>
        private void MapItemVat(InvoiceItemVat source, InvoiceItemVat destination, Context context)
        {
            destination.Base = source.Base;
            destination.IsIncluded = source.IsIncluded;
            destination.Rate = source.Rate;
            destination.Vat = source.Vat;
        }

        private void MapItemVat(SellItemVat source, InvoiceItemVat destination, Context context)
        {
            destination.Base = source.Base;
            destination.IsIncluded = source.IsIncluded;
            destination.Rate = source.Rate;
            destination.Vat = source.Vat;
        }
        #endregion
    }
}
