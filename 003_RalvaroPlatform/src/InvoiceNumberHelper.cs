using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using Context = Ralvaro.Model.Context;
using Invoice = Ralvaro.Platform.Database.Invoice;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Hands out invoice numbers per prefix series: the next number after the highest saved one and
    /// after those the context has reserved and not yet saved. The reservations end with
    /// SaveChanges (the invoices are saved by then) or DiscardChanges (the numbers go back), so a
    /// series has no gaps.
    /// </summary>
    public static class InvoiceNumberHelper
    {
        private static readonly ConditionalWeakTable<Context, List<KeyValuePair<string, int>>> Reservations = new ConditionalWeakTable<Context, List<KeyValuePair<string, int>>>();

        public static int ReserveIdentifier(string prefixId, Context context)
        {
            var reserved = Reservations.GetOrCreateValue(context);
            var result = System.Math.Max(
                context.Set<Invoice>().Where(x => x.IdPrefix == prefixId).Select(x => (int?)x.Id).Max() ?? 0,
                reserved.Where(x => x.Key == prefixId).Select(x => x.Value).DefaultIfEmpty(0).Max()) + 1;

            reserved.Add(new KeyValuePair<string, int>(prefixId, result));
            return result;
        }

        /// <summary>
        /// Ends an unsaved reservation of the number; a saved number, when the highest of its
        /// series, is free again once its invoice's removal is saved.
        /// </summary>
        public static void ReleaseIdentifier(int id, string prefixId, Context context)
        {
            Reservations.GetOrCreateValue(context).Remove(new KeyValuePair<string, int>(prefixId, id));
        }

        public static void SaveChanges(Context context)
        {
            context.SaveChanges();
            DiscardChanges(context);
        }

        public static void DiscardChanges(Context context)
        {
            Reservations.GetOrCreateValue(context).Clear();
        }
    }
}
