/*
 * Renders an order through the document composers and checks the output: three tests write a PDF
 * and read its text back with pdftotext, and one inspects the composed page model directly. The
 * expander height is filled into the template, so the same table and list either fit on one page,
 * continue onto a second, or split down to one row or item per page. The assertions expect the
 * order from TestContext.NewSell to have id 7 and items Kolo at 1500 and Zvonek at 89.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Drawing;
using Ralvaro.Platform.Text;
using Ralvaro.Platform.Text.Resolve;
using Xunit;

namespace Ralvaro.Platform.Tests
{
    public class DrawingTests
    {
        const string Template = @"<page size=""2100,2970"" fontsize=""10"">
  <text position=""100,100"" value=""Objednávka [id], strana [@page_number]/[@page_count]"" />
  <expander position=""100,200"" size=""1900,{0}"">
    <table source=""items"" width=""1000"">
      <columns><column width=""600"" /><column width=""400"" /></columns>
      <header><cell value=""Název"" /><cell value=""Cena"" /></header>
      <body><template><cell value=""[title]"" /><cell value=""[price]"" /></template></body>
    </table>
    <list position=""0,20"" source=""items"" width=""1000"">
      <body><template height=""30""><text value=""Položka [title]"" /></template></body>
    </list>
  </expander>
</page>";

        // pdftotext (poppler-utils) gives the text of each page, pages split by form feeds.
        static string[] Compose(int expanderHeight)
        {
            // The PDF goes to a temporary file because pdftotext reads a path; the trailing "-"
            // sends its text to standard output.
            var path = Path.GetTempFileName();
            using (var db = new TestContext())
            using (var document = new PdfDocumentComposer(db, new CollectionResolver(db), new TextResolver(db)).Compose(TestContext.NewSell(), new DocumentTemplate { Content = string.Format(Template, expanderHeight) }))
            {
                document.Save(path);
            }
            // Needs pdftotext on the PATH; -layout keeps each table row on one line, so title and
            // price match as value, spaces, value.
            using (var process = Process.Start(new ProcessStartInfo("pdftotext", "-layout " + path + " -") { RedirectStandardOutput = true, UseShellExecute = false }))
            {
                var text = process.StandardOutput.ReadToEnd();
                // Output is read to the end before WaitForExit, so a full pipe cannot keep the
                // process from exiting.
                process.WaitForExit();
                File.Delete(path);
                // Chunks holding only whitespace, such as the one after the last form feed, are
                // dropped so the array length equals the page count.
                return text.Split('\f').Where(x => x.Trim().Length > 0).ToArray();
            }
        }

        [Fact]
        public void TemplateWithTextTableAndListBecomesPdfPages()
        {
            var page = Assert.Single(Compose(2500));

            Assert.Contains("Objednávka 7, strana 1/1", page);
            Assert.Matches(@"Název\s+Cena", page);
            Assert.Matches(@"Kolo\s+1500", page);
            Assert.Matches(@"Zvonek\s+89", page);
            Assert.Contains("Položka Kolo", page);
            Assert.Contains("Položka Zvonek", page);
        }

        [Fact]
        public void ContentThatDoesNotFitContinuesOnTheNextPage()
        {
            // A 100-high expander cannot hold everything, so the rest, including Zvonek's list
            // item, moves to a second page and the page count becomes 2.
            var pages = Compose(100);

            Assert.Equal(2, pages.Length);
            Assert.Contains("strana 1/2", pages[0]);
            Assert.Contains("strana 2/2", pages[1]);
            Assert.Contains("Položka Zvonek", pages[1]);
        }

        [Fact]
        public void RowsAndItemsTallerThanTheExpanderGoOnePerPage()
        {
            string[] pages = null;
            // Composition runs on its own thread with a 30 second limit, so a layout that never
            // finishes fails the test instead of hanging the run; Thread.Abort works only on .NET
            // Framework.
            var split = new Thread(() => pages = Compose(10));
            split.Start();
            if (!split.Join(TimeSpan.FromSeconds(30)))
            {
                split.Abort();
            }

            // With height 10 each table row and each list item gets its own page, four in all,
            // Zvonek second in each group; pages? turns a timed-out run into a failed assertion
            // rather than a null reference.
            Assert.Equal(4, pages?.Length);
            Assert.Matches(@"Zvonek\s+89", pages[1]);
            Assert.Contains("Položka Zvonek", pages[3]);
        }

        [Fact]
        public void ListItemsMayHoldATableWithoutFooter()
        {
            const string template = @"<page size=""2100,2970""><expander position=""100,200"" size=""1900,2500""><list source=""items"" width=""1000"">
  <body><template height=""40""><table width=""1000""><columns><column width=""1000"" /></columns><header><cell value=""[title]"" /></header><body /></table></template></body>
</list></expander></page>";
            using (var db = new TestContext())
            {
                // DocumentComposer returns the page model, so the table inside each list template
                // is checked through its text elements: one per item, from the header cell alone,
                // since the body is empty and there is no footer.
                var page = Assert.Single(new DocumentComposer(db, new CollectionResolver(db), new TextResolver(db)).Compose(template, TestContext.NewSell()).PageList);

                Assert.Equal(new[] { "Kolo", "Zvonek" }, page.Text.Select(x => x.Value));
            }
        }
    }
}
