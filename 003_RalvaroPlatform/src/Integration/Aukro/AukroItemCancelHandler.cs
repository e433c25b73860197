using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Integration.Aukro
{
    /// <summary>
    /// Ends Aukro items early, with one login per seller account. Dispose releases the SOAP client.
    /// </summary>
    public class AukroItemCancelHandler : IDisposable
    {
        private readonly Database.Context Context;
        private readonly serviceService AukroService;

        public AukroItemCancelHandler(Database.Context context)
        {
            Context = context;
            AukroService = new serviceService();
        }

        /// <summary>
        /// A SOAP error on one item is collected and the rest go on; a login failure throws.
        /// </summary>
        public AukroItemCancelResult Execute(AukroItemCancelArgs args)
        {
            var result = new List<AukroItemCancelError>();
            foreach (var group in args.ItemCollection.GroupBy(x => x.IntegrationAukroAccount))
            {
                string sessionString = AukroHelper.Login(group.Key, AukroService);
                foreach (var item in group)
                {
                    try
                    {
                        AukroService.doFinishItem(sessionString, item.Id, 0, false, null);
                        // The item ends now, which its status reads from the end date.
                        item.DateEnd = DateTime.UtcNow;
                    }
                    catch (System.Web.Services.Protocols.SoapException ex)
                    {
                        result.Add(new AukroItemCancelError() { Item = item, Message = string.Format("Nabídka {0}: Chyba při ukončení: {1}", item.Id, ex.Message) });
                    }
                    Context.SaveChanges();
                }
            }
            return new AukroItemCancelResult() { ErrorCollection = result };
        }

        public void Dispose()
        {
            AukroService.Dispose();
        }
    }
}
