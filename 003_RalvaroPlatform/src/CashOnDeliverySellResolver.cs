/*
 * Matches an incoming payment, described by a SellQuery, to one sell. Resolve accepts only two
 * sender strings and keeps sells that are sent and payment-allowed, with the same variable symbol
 * and exact price. A single survivor is returned directly. When several remain, the tie is broken
 * per sender: by fuzzy name comparison with the message for the first sender, or by parcel unit
 * code for the second. Null means no match or an unresolved tie.
 */
namespace Ralvaro.Platform
{
    using Ralvaro.Platform.Database;
    using System;
    using System.Linq;
    using System.Text;

    public class CashOnDeliverySellResolver
    {
        private readonly Context DB;

        public CashOnDeliverySellResolver(Context DB)
        {
            this.DB = DB;
        }

        public Sell Resolve(SellQuery Query)
        {
            if (!(Query.Sender == "CESKA POSTA, S.P." || Query.Sender == "DIRECT PARCEL DISTRI"))
            {
                return null;
            }

            // Sells with an empty Variab are excluded, so an empty VariableSymbol never matches
            // anything.
            var Sells = this.DB.Sell.Where(O => O.Status.PaymentAllow == true
                                              & O.Status.Sent == true
                                              & O.Variab != string.Empty
                                              & O.Variab == Query.VariableSymbol).ToList();
            // The amount comparison runs in memory on the loaded list and is exact, so any
            // difference excludes the sell.
            Sells = Sells.Where(O => O.Price == Query.Amount).ToList();

            if (Sells.Count == 1)
            {
                // Variabilní symbol jen jeden
                return Sells.First();
            }
            if (Sells.Count > 1)
            {
                // Hledat više záznamů
                foreach (var Sell in Sells)
                {
                    switch (Query.Sender)
                    {
                        case "CESKA POSTA, S.P.":
                            if (this.CompareMessagePost(Query.Message, Sell.PostName, Sell.PostSurname) == true)
                            {
                                return Sell;
                            }
                            break;
                        case "DIRECT PARCEL DISTRI":
                            foreach (var Parcel in Sell.ParcelCollection)
                            {
                                foreach (var Unit in Parcel.Units)
                                {
                                    if (this.CompareMessageDpd(Query.Message, Unit.Code) == true)
                                    {
                                        return Sell;
                                    }
                                }
                            }
                            break;
                    }
                }
            }

            return null;
        }

        private bool CompareMessagePost(string Message, string Name, string Surname)
        {
            // The first 26 characters of the message are skipped, so a null or shorter message can
            // never match.
            if (Message == null || Message.Length < 26)
            {
                return false;
            }
            Message = Message.Substring(26);
            int i = 0;
            // Stops at the end of the string if no letter follows.
            while (i < Message.Length && Char.IsLetter(Message[i]) == false)
            {
                i++;
            }
            Message = Message.Substring(i);
            // With spaces removed, a remainder "JAN NOVAK" becomes "JANNOVAK", the same as Name
            // "Jan" plus Surname "Novák" after stripping and uppercasing. The message itself is
            // not uppercased or stripped, so it must already be in that form.
            Message = Message.Replace(" ", "");

            var DBPrijmeni = this.RemoveDiacritism(Name).ToUpper().Trim() + this.RemoveDiacritism(Surname).ToUpper().Trim();

            // The score must exceed 0.9, and ComparePercentage rounds to two places, so 0.90 fails
            // and 0.91 passes.
            if (this.ComparePercentage(Message, DBPrijmeni) > 0.9)
            {
                return true;
            }

            return false;
        }

        private bool CompareMessageDpd(string message, string tracking)
        {
            // Exact, case-sensitive comparison with "AV:" followed by the unit code.
            if (message == $"AV:{tracking}")
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Decomposes to FormD, drops the nonspacing marks and recomposes to FormC, so "Č" becomes
        /// "C" and "ř" becomes "r".
        /// </summary>
        private string RemoveDiacritism(string Text)
        {
            var NormalizedString = Text.Normalize(NormalizationForm.FormD);
            var StringBuilder = new StringBuilder();

            for (int i = 0; i < NormalizedString.Length; i++)
            {
                if (System.Globalization.CharUnicodeInfo.GetUnicodeCategory(NormalizedString[i]) != System.Globalization.UnicodeCategory.NonSpacingMark)
                {
                    StringBuilder.Append(NormalizedString[i]);
                }
            }

            return StringBuilder.ToString().Normalize(NormalizationForm.FormC);
        }

        /// <summary>
        /// Counts greedy in-order matches: for each str1 character it scans forward in str2 and
        /// counts the first equal one. The count is divided by the longer length and rounded to two
        /// places. "NOVAK" against "NOVAKJ" gives 5 matches / 6 = 0.83. Two empty strings give 0/0
        /// = NaN, which fails any &gt; test.
        /// </summary>
        private double ComparePercentage(string str1, string str2)
        {
            int L = (str1.Length > str2.Length) ? str1.Length : str2.Length;
            int count = 0, pos = 0, i;

            for (i = 0; i < str1.Length; i++)
            {
                if (str1[i] == ' ')
                {
                    ++i;
                    pos = str2.IndexOf(' ', pos) + 1;
                    ++count;
                }

                while (pos < str2.Length && str2[pos] != ' ')
                {
                    if (str1[i] == str2[pos])
                    {
                        ++count;
                        ++pos;
                        break;
                    }
                    ++pos;
                }

                if (pos >= str2.Length || str2[pos] == ' ')
                {
                    // After a scan runs off the end of str2, pos steps back one, so later
                    // characters can still test the last position.
                    pos--;
                }
            }

            return Math.Round((double)count / (L), 2);
        }
    }
}
