/*
 * Checks two exporters against fixed inputs. The spreadsheet test gives two orders and a JSON
 * column template to ExcelExportHandler, then reads the workbook back from the same memory stream
 * with ClosedXML. The invoice test builds an invoice and a proforma with the Invoice helper and
 * runs them through the invoice export handler. It serializes the returned MoneyData with
 * XmlSerializer and inspects the XML through LINQ to XML. Both tests open a TestContext because
 * each handler takes one.
 */
using System.IO;
using System.Linq;
using System.Xml.Linq;
using System.Xml.Serialization;
using ClosedXML.Excel;
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Exporting;
using Ralvaro.Platform.Integration.Money;
using Xunit;

namespace Ralvaro.Platform.Tests
{
    public class ExportTests
    {
        [Fact]
        public void ExcelExportWritesHeaderAndOneRowPerEntity()
        {
            // Each template column has a header Name and a Width, and either a Source attribute
            // read from the entity or a fixed Value written the same on every row.
            var template = new Template
            {
                View = new View { Id = "sell" },
                Content = @"[{""Name"":""ID"",""Source"":""id"",""Width"":70},{""Name"":""E-mail"",""Source"":""email"",""Width"":140},{""Name"":""Zdroj"",""Value"":""web"",""Width"":70},{""Name"":""Celkem"",""Source"":""total"",""Width"":70}]"
            };
            // A second order that differs only in id and e-mail, so the test can see one row per
            // entity, written in input order.
            var other = TestContext.NewSell();
            other.Id = 8;
            other.Email = "eva@example.cz";
            var stream = new MemoryStream();

            using (var db = new TestContext())
            {
                new ExcelExportHandler(db).Execute(new ExcelExportCommand(new IExportable[] { TestContext.NewSell(), other }, template, stream));
            }

            var sheet = new XLWorkbook(stream).Worksheet(1);
            // Row 1 holds the headers in template order and is bold, and the template width 140 of
            // the second column is expected as 20, one seventh of it.
            Assert.Equal(new[] { "ID", "E-mail", "Zdroj", "Celkem" }, sheet.Row(1).Cells(1, 4).Select(x => x.GetString()));
            Assert.True(sheet.Cell(1, 1).Style.Font.Bold);
            Assert.Equal(20, sheet.Column(2).Width);
            // Row 2 is the first order, and numbers come back as doubles. The total 3089 is 2 x
            // 1500 + 1 x 89 from TestContext.NewSell.
            Assert.Equal(new object[] { 7d, "jan@example.cz", "web", 3089d }, sheet.Row(2).Cells(1, 4).Select(x => x.Value));
            Assert.Equal(8d, sheet.Cell(3, 1).Value);
            // The total column carries a currency number format, checked on the second order's
            // row.
            Assert.Contains("Kč", sheet.Cell(3, 4).Style.NumberFormat.Format);
        }

        /// <summary>
        /// Builds one document of the given type with id 42, a prefix of length 5 and two items at
        /// different VAT rates. The invoice and the proforma share this content, so only the type
        /// causes the differences asserted below.
        /// </summary>
        static Invoice Invoice(InvoiceType type)
        {
            var invoice = new Invoice { Id = 42, Prefix = new InvoicePrefix { Id = "FV", Type = type, Length = 5 }, Company = "Kola s.r.o.", Country = new Country { Name = "Česko" }, Guid = System.Guid.Empty.ToByteArray() };
            invoice.ItemCollection.Add(new InvoiceItem { Title = "Kolo", Price = 1210, Quantity = 2, InvoiceItemVat = new InvoiceItemVat { Rate = 21, Base = 1000, Vat = 210 } });
            invoice.ItemCollection.Add(new InvoiceItem { Title = "Kniha", Price = 112, Quantity = 1, InvoiceItemVat = new InvoiceItemVat { Rate = 12, Base = 100, Vat = 12 } });
            return invoice;
        }

        // Needs the database for the owner settings row and its country.
        [Fact]
        public void MoneyS3ExportDescribesInvoicesAndProformas()
        {
            MoneyData data;
            using (var db = new TestContext())
            {
                // Both documents go through one call, and the FaktVyd elements follow the order of
                // the input array.
                data = new MoneyS3ExportHandler(db).Execute(new[] { Invoice(InvoiceType.Invoice), Invoice(InvoiceType.Proforma) });
            }
            var writer = new Utf8StringWriter();
            new XmlSerializer(typeof(MoneyData)).Serialize(writer, data);
            var invoices = XDocument.Parse(writer.ToString()).Root.Element("SeznamFaktVyd").Elements("FaktVyd").ToList();

            // Doklad is the prefix followed by the id padded to the prefix length 5, so 42 gives
            // FV00042. VarSymbol holds the bare id.
            Assert.Equal("FV00042", (string)invoices[0].Element("Doklad"));
            Assert.Equal("42", (string)invoices[0].Element("VarSymbol"));
            Assert.Equal("{00000000-0000-0000-0000-000000000000}", (string)invoices[0].Element("GUID"));
            // Celkem 2532 is 1210 x 2 + 112 x 1, and the invoice type gives Druh N and PredKontac
            // FV001.
            Assert.Equal(new[] { "N", "FV001", "2532" }, new[] { "Druh", "PredKontac", "Celkem" }.Select(x => (string)invoices[0].Element(x)));
            // The 21 % item's base and VAT are multiplied by its quantity, 1000 x 2 = 2000 and 210
            // x 2 = 420. They are expected in the elements ending in 22.
            Assert.Equal(new[] { "2000", "420" }, new[] { "Zaklad22", "DPH22" }.Select(x => (string)invoices[0].Element("SouhrnDPH").Element(x)));
            Assert.Equal(new[] { "Kolo", "Kniha" }, invoices[0].Element("SeznamPolozek").Elements("Polozka").Select(x => (string)x.Element("Popis")));
            Assert.Equal("Kola s.r.o.", (string)invoices[0].Element("DodOdb").Element("Nazev"));
            // The proforma gets Druh L and PredKontac FV003, and its two items go to
            // SeznamZalPolozek instead of SeznamPolozek.
            Assert.Equal(new[] { "L", "FV003" }, new[] { "Druh", "PredKontac" }.Select(x => (string)invoices[1].Element(x)));
            Assert.Equal(2, invoices[1].Element("SeznamZalPolozek").Elements("Polozka").Count());
            Assert.Null(invoices[1].Element("SeznamPolozek"));
        }
    }
}
