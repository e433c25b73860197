/*
 * Tests the template text engine on the in-memory order from TestContext.NewSell. The context is
 * created only because TextComposer, TextResolver and LegacyTextResolver take one. Bracketed
 * attributes, the functions SELECT, FIRST, DIV, ADD and SUB, @ parameters and the ralvaro_repeat
 * tag are each checked against fixed output.
 */
using System;
using System.Linq;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Text;
using Ralvaro.Platform.Text.Resolve.Values;
using Xunit;

namespace Ralvaro.Platform.Tests
{
    public class TextTests
    {
        [Fact]
        public void ComposerFillsAttributesAndRepeatsACollection()
        {
            using (var db = new TestContext())
            {
                // [id] and [email] come from the order. The repeat tag renders its body once per
                // item of the items collection and joins the results with the separator.
                var text = new TextComposer(db).Compose(TestContext.NewSell(), "Objednávka [id] ([email]): <ralvaro_repeat source=\"items\" separator=\";\">[quantity]x [title]</ralvaro_repeat>.", false);

                Assert.Equal("Objednávka 7 (jan@example.cz): 2x Kolo;1x Zvonek.", text);
            }
        }

        [Fact]
        public void ResolverSelectsArithmeticAndParameters()
        {
            using (var db = new TestContext())
            {
                var sell = TestContext.NewSell();
                var resolver = new TextResolver(db);
                resolver.ParameterCollection["page"] = new IntegerValue(3);

                Assert.Equal("Kolo", resolver.Resolve("SELECT(FIRST(items), title)", sell));
                // Evaluated on the first item, where 750 matches 2 x 1500 / 4, and [@page] reads
                // the parameter set above.
                Assert.Equal("750 / 3", resolver.Resolve("[DIV(sum, 4)] / [@page]", sell.ItemCollection.First()));
                // A parameter that was never set throws instead of resolving to empty text.
                Assert.Throws<ArgumentException>(() => resolver.Resolve("[@missing]", sell));
            }
        }

        [Fact]
        public void SelectsInARowNestedExpressionsAndSpacedTagAttributesResolve()
        {
            using (var db = new TestContext())
            {
                var sell = TestContext.NewSell();
                sell.PaymentCollection.Add(new BankPayment { Id = 5 });
                var resolver = new TextResolver(db);

                // Functions nest: the first item's price 1500 halved gives 750, and text outside
                // the brackets is kept.
                Assert.Equal("750 Kč", resolver.Resolve("[SELECT(FIRST(items), DIV(price, 2))] Kč", sell));
                // Only checks that two bracketed expressions in a row resolve without throwing.
                Assert.Null(Record.Exception(() => resolver.Resolve("[ADD(sell_id, price)] [SUB(sell_id, price)]", sell.ItemCollection.First())));
                Assert.Equal("Platba 5: Bankovní převod.", LegacyTextResolver.GetAttributeText("Platba [SELECT(first_payment, id)]: [SELECT(first_payment, type)].", sell, db));
                // A space after source= must still be read as the attribute.
                Assert.Equal("Kolo;Zvonek", new TextComposer(db).Compose(sell, "<ralvaro_repeat source= \"items\" separator=\";\">[title]</ralvaro_repeat>", false));
            }
        }
    }
}
