/*
 * Maps Invoice entities and the first Setting row into a MoneyData export object. Execute fills
 * the header with the current calendar year and export timestamps, then runs CreateInvoiceModel
 * for each invoice. That method builds the party, owner, SouhrnDPH and item sub-objects through
 * the private Create and Resolve helpers, putting items into one of two lists depending on whether
 * the prefix type is Proforma. ResolveInvoiceGuid may write a new Guid onto an invoice, which is
 * why Execute calls SaveChanges only after all models are built.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Integration.Money
{
    public class MoneyS3ExportHandler
    {
        private readonly Context _context;

        public MoneyS3ExportHandler(Context context)
        {
            _context = context;
        }

        public MoneyData Execute(IEnumerable<Invoice> invoices)
        {
            // First throws InvalidOperationException when the Setting table is empty, so an export
            // needs at least one settings row.
            var setting = _context.Setting.First();

            var data = new MoneyData();
            data.ICAgendy = setting.OwnerIco;
            // Both bounds come from today's date. For any day in year Y they are 1 January Y and
            // 31 December Y, whatever dates the invoices carry.
            data.HospRokOd = new DateTime(DateTime.Today.Year, 1, 1);
            data.HospRokDo = new DateTime(DateTime.Today.Year, 12, 31);
            data.ExpDate = DateTime.Today;
            data.ExpTime = DateTime.Now;
            // ToArray runs every CreateInvoiceModel call here, before SaveChanges. A lazy Select
            // would run them only when the sequence is enumerated, after the save, and any Guid
            // assigned during mapping would miss it.
            data.SeznamFaktVyd = invoices.Select(x => CreateInvoiceModel(x)).ToArray();
            // The braces wrap the default Guid text, giving a value like
            // {3f2504e0-4f89-11d3-9a0c-0305e82c3301}. A new value is made on every call.
            data.GUID = string.Format("{{{0}}}", Guid.NewGuid());

            // Saves changes made during mapping, such as Guid bytes ResolveInvoiceGuid stored on
            // invoices that had none, so a later export of the same invoice can reuse them.
            _context.SaveChanges();
            
            return data;
        }

        /// <summary>
        /// Uses the same full name for all three name fields. It calls CreateCustomerAddressModel
        /// three times, so the three addresses are separate objects with identical content.
        /// </summary>
        private MoneyDataFaktVydDodOdb CreateCustomerModel(Invoice invoice)
        {
            return new MoneyDataFaktVydDodOdb()
            {
                Nazev = CustomerHelper.GetFullName(invoice),
                Adresa = CreateCustomerAddressModel(invoice),
                FaktNazev = CustomerHelper.GetFullName(invoice),
                FaktAdresa = CreateCustomerAddressModel(invoice),
                ObchNazev = CustomerHelper.GetFullName(invoice),
                ObchAdresa = CreateCustomerAddressModel(invoice),
                ICO = invoice.Ico,
                DIC = invoice.Dic,
            };
        }

        private MoneyDataFaktVydAdresa CreateCustomerAddressModel(Invoice invoice)
        {
            return new MoneyDataFaktVydAdresa()
            {
                Ulice = invoice.Street,
                Misto = invoice.City,
                PSC = invoice.Zip,
                Stat = invoice.Country?.Name
            };
        }

        /// <summary>
        /// Vystaveno, DatSkPoh and DatUcPr all take DateCreated, and Celkem and Proplatit both take
        /// Value. MojeFirma is rebuilt for each invoice, so the Setting row is read again each
        /// time.
        /// </summary>
        private MoneyDataFaktVyd CreateInvoiceModel(Invoice invoice)
        {
            var model = new MoneyDataFaktVyd()
            {
                Doklad = InvoiceHelper.GetIdentifier(invoice),
                GUID = ResolveInvoiceGuid(invoice),
                Popis = ResolveInvoiceTitle(invoice),
                Druh = ResolveInvoiceKind(invoice.Prefix),
                Dobropis = Convert.ToByte(invoice.Prefix.Type == InvoiceType.Credit ? 1 : 0),
                Vystaveno = invoice.DateCreated,
                PlnenoDPH = invoice.DateTaxed,
                DatSkPoh = invoice.DateCreated,
                Splatno = invoice.DateDue,
                DatUcPr = invoice.DateCreated,
                VarSymbol = ResolveVariableSymbol(invoice),
                PredKontac = ResolvePredkontace(invoice.Prefix),
                Celkem = invoice.Value,
                Proplatit = invoice.Value,
                SouhrnDPH = CreateInvoiceVatModel(invoice),
                MojeFirma = CreateOwnerModel(),
                DodOdb = CreateCustomerModel(invoice)
            };

            // Proforma invoices fill only SeznamZalPolozek, and all other types fill only
            // SeznamPolozek. The list not chosen is never assigned here.
            if (invoice.Prefix.Type == InvoiceType.Proforma)
            {
                model.SeznamZalPolozek = invoice.ItemCollection.Select(x => CreateProformaInvoiceItemModel(x)).ToArray();
            }
            else
            {
                model.SeznamPolozek = invoice.ItemCollection.Select(x => CreateInvoiceItemModel(x)).ToArray();
            }

            return model;
        }

        private MoneyDataFaktVydPolozka CreateInvoiceItemModel(InvoiceItem item)
        {
            return new MoneyDataFaktVydPolozka()
            {
                Popis = item.Title,
                PocetMJ = item.Quantity,
                SazbaDPH = item.InvoiceItemVat.Rate,
                Cena = item.Price,
                Poradi = Convert.ToByte(item.Sequence)
            };
        }

        private MoneyDataFaktVydSouhrnDPH CreateInvoiceVatModel(Invoice invoice)
        {
            return new MoneyDataFaktVydSouhrnDPH()
            {
                Zaklad22 = InvoiceHelper.GetBaseValue(invoice, 21),
                DPH22 = InvoiceHelper.GetVatValue(invoice, 21),
            };
        }

        private MoneyDataFaktVydZalPolozka CreateProformaInvoiceItemModel(InvoiceItem item)
        {
            return new MoneyDataFaktVydZalPolozka()
            {
                Popis = item.Title,
                PocetMJ = item.Quantity,
                SazbaDPH = item.InvoiceItemVat.Rate,
                Cena = item.Price,
                Poradi = Convert.ToByte(item.Sequence)
            };
        }

        private MoneyDataFaktVydMojeFirma CreateOwnerModel()
        {
            var setting = _context.Setting.First();

            return new MoneyDataFaktVydMojeFirma()
            {
                Nazev = setting.OwnerCompany,
                Adresa = CreateOwnerAddressModel(setting),
                ObchNazev = setting.OwnerCompany,
                ObchAdresa = CreateOwnerAddressModel(setting),
                EMail = setting.OwnerEmail,
                WWW = setting.OwnerWww,
                ICO = setting.OwnerIco,
                DIC = setting.OwnerDic,
            };
        }

        private MoneyDataFaktVydAdresa CreateOwnerAddressModel(Setting setting)
        {
            var model = new MoneyDataFaktVydAdresa();
            model.Ulice = setting.OwnerStreet;
            model.Misto = setting.OwnerCity;
            model.PSC = setting.OwnerZip;
            model.Stat = setting.OwnerCountry?.Name;
            return model;
        }

        /// <summary>
        /// Gives each invoice a lasting identifier. When Guid is null, 16 new bytes are stored on
        /// the entity, and later calls read the same bytes back. new Guid(byte[]) throws
        /// ArgumentException unless the array holds exactly 16 bytes.
        /// </summary>
        private string ResolveInvoiceGuid(Invoice invoice)
        {
            if (invoice.Guid == null)
            {
                invoice.Guid = Guid.NewGuid().ToByteArray();
            }

            return string.Format("{{{0}}}", new Guid(invoice.Guid));
        }

        private string ResolveInvoiceKind(InvoicePrefix prefix)
        {
            switch (prefix.Type)
            {
                case Model.InvoiceType.Proforma:
                    return "L";
                default:
                    return "N";
            }
        }

        /// <summary>
        /// Takes the title of the first item whose SellItem is null or of type Product or Trade.
        /// DefaultIfEmpty makes the result string.Empty rather than null when no item matches or
        /// there are no items.
        /// </summary>
        private string ResolveInvoiceTitle(Invoice invoice)
        {
            return invoice.ItemCollection
                .Where(x => x.SellItem == null || x.SellItem.Type == SellItemType.Product || x.SellItem.Type == SellItemType.Trade)
                .Select(x => x.Title)
                .DefaultIfEmpty(string.Empty)
                .FirstOrDefault();
        }

        private string ResolvePredkontace(InvoicePrefix prefix)
        {
            switch (prefix.Type)
            {
                case InvoiceType.Credit:
                    return "FV004";
                case InvoiceType.Proforma:
                    return "FV003";
                case InvoiceType.Tax:
                    return "FV_DD";
                default:
                    return "FV001";
            }
        }

        /// <summary>
        /// Uses the sale's Variab when it parses as an int, then the trailing digits of the invoice
        /// identifier, then 0. For an identifier ending in 00123, the regex captures 00123 and the
        /// result is 123. Trailing digits beyond int range fail TryParse and fall through to 0.
        /// </summary>
        private int ResolveVariableSymbol(Invoice invoice)
        {
            if (invoice.Sell != null)
            {
                if (int.TryParse(invoice.Sell.Variab, out int vs))
                {
                    return vs;
                }
            }

            Match match = Regex.Match(InvoiceHelper.GetIdentifier(invoice), @"\d+$");

            if (match.Success)
            {
                if (int.TryParse(match.Value, out int vs))
                {
                    return vs;
                }
            }

            return 0;
        }
    }
}
