/*
 * Applies price and quantity changes to Aukro items through the web API and collects per-item
 * failures. Execute groups the items by account, logs in once per group, and hands each item with
 * the whole change list to ExecuteItemChange, which dispatches each change by its model type. The
 * price and quantity paths compute the new value from the stored item and call the service. They
 * update the entity only on success and save the context after each attempt. The handler creates
 * its own service proxy and disposes it.
 */
using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace Ralvaro.Platform.Integration.Aukro
{
    public class AukroItemChangeHandler : IDisposable
    {
        private readonly Database.Context Context;
        private readonly serviceService AukroService;
        private bool disposedValue;

        public AukroItemChangeHandler(Database.Context context)
        {
            Context = context;
            AukroService = new serviceService();
        }

        public AukroItemChangeResult Execute(AukroItemChangeArgs args)
        {
            var result = new List<AukroItemChangeError>();
            // A failed login is not caught here, so it ends the whole run and no result is
            // returned.
            foreach (var group in args.ItemCollection.GroupBy((x) => x.IntegrationAukroAccount))
            {
                // The session string is reused for every item of this account.
                string sessionString = Login(group.Key);
                foreach (var item in group)
                {
                    ExecuteItemChange(item, args.ChangeCollection, sessionString, result);
                }
            }
            return new AukroItemChangeResult() { ErrorCollection = result };
        }

        private void ExecuteItemChange(Database.IntegrationAukroItem item, IEnumerable<IAukroItemChangeModel> changes, string sessionString, IList<AukroItemChangeError> result)
        {
            foreach (var change in changes)
            {
                // Changes of any other model type are skipped without recording an error.
                if (change is AukroItemPriceChangeModel)
                    ExecutePriceChange(item, change as AukroItemPriceChangeModel, sessionString, result);
                if (change is AukroItemQuantityChangeModel)
                    ExecuteQuantityChange(item, change as AukroItemQuantityChangeModel, sessionString, result);
            }
        }

        private void ExecutePriceChange(Database.IntegrationAukroItem item, AukroItemPriceChangeModel change, string sessionString, IList<AukroItemChangeError> result)
        {
            long itemId = item.Id;
            decimal itemPrice = GetItemPrice(item, change);
            try
            {
                // The price is sent to the service as a single-precision float, while the entity
                // keeps the decimal value.
                AukroService.doChangePriceItem(sessionString, ref itemId, 0, false, 0, false, Convert.ToSingle(itemPrice), true);
                // The entity is updated only after the call returns; on a SOAP fault it keeps its
                // old price.
                item.Price = itemPrice;
            }
            catch (System.Web.Services.Protocols.SoapException ex)
            {
                result.Add(new AukroItemChangeError() { Item = item, Message = string.Format("Nabídka {0}: Chyba při změně ceny: {1}", itemId, ex.Message) });
            }
            // Saved after each change, so earlier successes persist even if a later step throws.
            Context.SaveChanges();
        }

        private decimal GetItemPrice(Database.IntegrationAukroItem item, AukroItemPriceChangeModel change)
        {
            // Absolute replaces the price and Relative adds to it. For example, a price of 200
            // with Relative -20 gives 180. A type without a case throws.
            switch (change.Type)
            {
                case AukroItemPriceChangeType.Absolute:
                    return change.Value;
                case AukroItemPriceChangeType.Relative:
                    return item.Price + change.Value;
                case AukroItemPriceChangeType.Percentual:
                    return item.Price * (change.Value / 100);
                default:
                    throw new NotImplementedException();
            }
        }

        private void ExecuteQuantityChange(Database.IntegrationAukroItem item, AukroItemQuantityChangeModel change, string sessionString, IList<AukroItemChangeError> result)
        {
            long itemId = item.Id;
            var itemQuantity = GetItemQuantity(item, change);
            int quantityLeft = 0, quantitySold = 0;
            try
            {
                // The quantities left and sold that the service reports are not used further.
                AukroService.doChangeQuantityItem(sessionString, ref itemId, itemQuantity, out quantityLeft, out quantitySold);
                item.Quantity = itemQuantity;
            }
            catch (System.Web.Services.Protocols.SoapException ex)
            {
                result.Add(new AukroItemChangeError() { Item = item, Message = string.Format("Nabídka {0}: Chyba při změně množství: {1}", itemId, ex.Message) });
            }
            Context.SaveChanges();
        }

        private int GetItemQuantity(Database.IntegrationAukroItem item, AukroItemQuantityChangeModel change)
        {
            // Same rules as for price: a quantity of 10 with Relative 5 gives 15, Absolute 5 gives
            // 5, and an unlisted type throws.
            switch (change.Type)
            {
                case AukroItemQuantityChangeType.Absolute:
                    return change.Value;
                case AukroItemQuantityChangeType.Relative:
                    return item.Quantity + change.Value;
                default:
                    throw new NotImplementedException();
            }
        }

        private string Login(Database.IntegrationAukroAccount account)
        {
            var key = GetWebApiKey(account);
            // The status value read here is passed into the login call below, so this query must
            // run first.
            AukroService.doQuerySysStatus(1, 56, key, out long systemStatus);
            var passHash = ComputePasswordHash(account.Pass);
            return AukroService.doLoginEnc(account.Login, passHash, 56, key, systemStatus, out _, out _);
        }

        private string GetWebApiKey(Database.IntegrationAukroAccount account)
        {
            return "YOUR_WEBAPI_KEY";
        }

        /// <summary>
        /// Hashes the UTF-8 bytes of the password with SHA-256 and returns the digest as Base64,
        /// the same steps AukroHelper uses.
        /// </summary>
        private string ComputePasswordHash(string password)
        {
            var bytes = Encoding.UTF8.GetBytes(password);
            var hash=new SHA256Managed();
            hash.ComputeHash(bytes);
            return Convert.ToBase64String(hash.Hash);
        }

        protected virtual void Dispose(bool disposing)
        {
            // The flag makes any repeated Dispose call do nothing.
            if (!disposedValue)
            {
                if (disposing)
                {
                    AukroService.Dispose();
                }
                disposedValue = true;
            }
        }

        public void Dispose()
        {
            Dispose(disposing: true);
        }
    }
}
