using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform
{
    public class PaymentImportCommand
    {
        public string Path { get; }

        public PaymentImportCommand(string path)
        {
            Path = path;
        }
    }

    public class PaymentImportResult
    {
        public IList<BankPayment> Payments { get; } = new List<BankPayment>();
    }

    /// <summary>
    /// Reads a bank statement in the Czech banks' GPC format (windows-1250, fixed columns) and
    /// builds a bank payment per incoming transaction (075 record, credit code 2). A transaction
    /// whose document number is already stored is left out. Nothing is added to the context; a
    /// known account takes the new balance of the statement's header (074 record).
    /// </summary>
    public class PaymentImportHandler
    {
        private readonly Context context;

        public PaymentImportHandler(Context context)
        {
            this.context = context;
        }

        public PaymentImportResult Execute(PaymentImportCommand command)
        {
            var result = new PaymentImportResult();
            var accounts = context.Set<BankAccount>().ToList();

            var lines = File.ReadAllLines(command.Path, Encoding.GetEncoding(1250)).Select(x => x.PadRight(128)).ToList();

            // The statement header (074) gives the account's new balance, which the balance window
            // shows; a known account takes it.
            foreach (var line in lines.Where(x => x.StartsWith("074")))
            {
                var balanceAccount = accounts.FirstOrDefault(x => FormatAccount(x.Account) == FormatAccount(line.Substring(3, 16)));
                if (balanceAccount != null)
                {
                    balanceAccount.Balance = decimal.Parse(line.Substring(60, 14), CultureInfo.InvariantCulture) / 100 * (line[74] == '-' ? -1 : 1);
                }
            }

            foreach (var line in lines.Where(x => x.StartsWith("075")))
            {
                var code = line.Substring(35, 13).Trim();
                if (line[60] != '2' || (code.Length > 0 && context.BankPayment.Any(x => x.Code == code)))
                {
                    continue;
                }

                var ownAccount = FormatAccount(line.Substring(3, 16));
                var account = accounts.FirstOrDefault(x => FormatAccount(x.Account) == ownAccount);
                result.Payments.Add(new BankPayment
                {
                    Amount = decimal.Parse(line.Substring(48, 12), CultureInfo.InvariantCulture) / 100,
                    Date = DateTime.ParseExact(line.Substring(122, 6).Trim().Length == 6 ? line.Substring(122, 6) : line.Substring(91, 6), "ddMMyy", CultureInfo.InvariantCulture),
                    Variab = line.Substring(61, 10).TrimStart('0').Trim(),
                    FromAccount = FormatAccount(line.Substring(19, 16)),
                    FromBank = line.Substring(73, 4),
                    FromName = line.Substring(97, 20).Trim(),
                    Code = code,
                    IdAccount = account?.Id,
                    BankAccount = account,
                });
            }

            return result;
        }

        /// <summary>
        /// "0000190000123457" and "19-123457" both give "19-123457": a prefix, when not zero, before
        /// the last ten digits.
        /// </summary>
        private static string FormatAccount(string value)
        {
            var digits = new string((value ?? string.Empty).Where(char.IsDigit).ToArray());
            if (value != null && value.Contains("-"))
            {
                digits = value.Split('-')[0].PadLeft(6, '0') + value.Split('-')[1].PadLeft(10, '0');
            }
            digits = digits.PadLeft(16, '0');

            var prefix = digits.Substring(0, digits.Length - 10).TrimStart('0');
            var number = digits.Substring(digits.Length - 10).TrimStart('0');
            return prefix.Length > 0 ? prefix + "-" + number : number;
        }
    }
}
