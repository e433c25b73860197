/*
 * Runs the automatic sell actions for one database setting, then saves a single notification
 * listing the resulting log ids. Execute loads the "sell_action" cache and keeps entries whose
 * action is automatic and has no print invoice template. It groups their sells by action and hands
 * that map to SellActionCollectionCommandHandler. CreateNotification then serializes the result's
 * log ids to XML and stores them as a "Sell.Action" notification.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Database;
    using Ralvaro.Platform.Database;
    using System.IO;
    using System.Linq;
    using System.Xml.Serialization;
    using Model = Notification;

    public class AutomationHandler
    {
        public void Execute(Ralvaro.Database.Setting setting)
        {
            using (var context = new Context(setting))
            {

                // Waits synchronously for the async call to finish before SellActionCache is read
                // below.
                context.GetCacheGuidAsync("sell_action").Wait();

                var actions = context.SellActionCache.Where(x => x.SellAction.Automatic == true && x.SellAction.PrintInvoiceTemplateId == null && x.SellAction.PrintInvoiceTemplateId == null).ToList();
                if (actions.Any() == true)
                {
                    var handler = new SellActionCollectionCommandHandler(context);
                    // Builds one entry per distinct action, mapped to every sell paired with it:
                    // cache pairs (A,s1), (A,s2), (B,s3) become A→[s1,s2] and B→[s3]. Distinct is
                    // needed because ToDictionary throws on a duplicate key.
                    var result = handler.Execute(actions.Select(x => x.SellAction).Distinct().ToDictionary(k => k, k => actions.Where(x => x.SellAction == k).Select(v => v.Sell).ToList().AsEnumerable()));

                    // Only reached when at least one action matched, so a run with nothing to do
                    // writes no notification.
                    this.CreateNotification(result, context);
                }
            }
        }

        private void CreateNotification(SellActionCollectionResult result, Context context)
        {
            var model = new Model.SellAction()
            {
                LogId = result.LogIdCollection.ToList(),
            };

            var serializer = new XmlSerializer(typeof(Model.SellAction));

            using (var writer = new StringWriter())
            {
                serializer.Serialize(writer, model);

                var notification = context.Notification.Create();
                notification.Type = "Sell.Action";
                notification.Message = writer.ToString();
                // Local time, not UTC.
                notification.Date = System.DateTime.Now;
                context.Notification.Add(notification);
            }

            context.SaveChanges();
        }
    }
}
