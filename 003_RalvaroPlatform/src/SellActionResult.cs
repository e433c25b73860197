using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;

namespace Ralvaro.Platform
{
    /// <summary>
    /// What one rule left to do for one order after its transaction: mails to send and documents to
    /// print.
    /// </summary>
    public class SellActionResult
    {
        public IList<Tuple<string, IExportable, TemplateEmail>> MailRequestCollection { get; } = new List<Tuple<string, IExportable, TemplateEmail>>();

        public IList<Tuple<IExportable, DocumentTemplate>> PrintRequestCollection { get; } = new List<Tuple<IExportable, DocumentTemplate>>();
    }

    /// <summary>
    /// Result of a whole run: errors per order, one log id per rule and every document to print.
    /// </summary>
    public class SellActionCollectionResult
    {
        public IDictionary<Sell, IList<SellActionErrorType>> ErrorCollection { get; } = new Dictionary<Sell, IList<SellActionErrorType>>();

        public IList<int> LogIdCollection { get; } = new List<int>();

        public IList<Tuple<IExportable, DocumentTemplate>> PrintRequestCollection { get; } = new List<Tuple<IExportable, DocumentTemplate>>();
    }
}
