/*
 * Tests the generated SOAP client by pointing it at a one-shot HTTP listener on loopback. The
 * listener captures the SOAPAction header and the SOAP Body of the single request into fields,
 * then answers with a canned envelope. CallWith wires the listener, the client and the test's call
 * together. Each test then checks the captured fields and what the client call returned or threw.
 */
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using System.Web.Services.Protocols;
using System.Xml.Linq;
using Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi;
using Xunit;

namespace Ralvaro.Platform.Integration.Aukro.Tests
{
    public class ServiceServiceTests
    {
        private static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        private static readonly XNamespace Ns = "https://webapi.aukro.cz/service.php";

        /// <summary>
        /// Written by the listener task and read by the test after CallWith returns; the wait on
        /// that task is what makes them visible and complete.
        /// </summary>
        private string soapAction;
        private XElement requestBody;

        // Answers one SOAP request on loopback with the given status and body content.
        private string CallWith(int status, string replyBody, System.Func<serviceService, string> call)
        {
            // Binding a TcpListener to port 0 lets the OS pick a free port, which is released
            // again so HttpListener can claim it by prefix.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            try
            {
                var server = Task.Run(() =>
                {
                    // GetContext blocks until one request arrives, so each CallWith serves exactly
                    // one client call.
                    var context = listener.GetContext();
                    soapAction = context.Request.Headers["SOAPAction"];
                    using (var reader = new StreamReader(context.Request.InputStream))
                        requestBody = XDocument.Parse(reader.ReadToEnd()).Root.Element(Soap + "Body");
                    // The reply body is wrapped in an envelope here, so tests pass only the Body
                    // content, such as a response element or a Fault.
                    var reply = Encoding.UTF8.GetBytes("<soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body>" + replyBody + "</soap:Body></soap:Envelope>");
                    context.Response.StatusCode = status;
                    context.Response.ContentType = "text/xml; charset=utf-8";
                    context.Response.ContentLength64 = reply.Length;
                    context.Response.OutputStream.Write(reply, 0, reply.Length);
                    context.Response.Close();
                });
                using (var service = new serviceService { Url = "http://127.0.0.1:" + port + "/service.php" })
                {
                    // Waiting in finally means the fields are set and any listener exception
                    // surfaces, whether the client call returned or threw.
                    try { return call(service); }
                    finally { server.Wait(); }
                }
            }
            finally { listener.Close(); }
        }

        [Fact]
        public void ChangePriceItemSendsOnlyTheBuyNowPriceAndReadsTheReply()
        {
            long itemId = 42;
            var info = CallWith(200, "<doChangePriceItemResponse xmlns=\"" + Ns + "\"><itemId>43</itemId><itemInfo>changed</itemInfo></doChangePriceItemResponse>",
                s => s.doChangePriceItem("session-1", ref itemId, 0, false, 0, false, 123.5f, true));

            Assert.Equal("\"#doChangePriceItem\"", soapAction);
            var request = requestBody.Element(Ns + "DoChangePriceItemRequest");
            // The two price fields passed with false flags must be absent; element order is
            // checked too, e.g. sessionHandle, itemId, newBuyNowPrice.
            Assert.Equal(new[] { "sessionHandle:session-1", "itemId:42", "newBuyNowPrice:123.5" }, request.Elements().Select(e => e.Name.LocalName + ":" + e.Value));
            Assert.Equal("changed", info);
            // itemId is a ref parameter, so the 43 from the reply overwrites the 42 that was sent.
            Assert.Equal(43, itemId);
        }

        // AukroItemChangeHandler records a SoapException as a per-item error and goes on.
        [Fact]
        public void FaultReplyRaisesSoapException()
        {
            long itemId = 42;
            // A 500 status with a Fault body must surface as a SoapException, with the faultstring
            // as its Message.
            var ex = Assert.ThrowsAny<SoapException>(() => CallWith(500, "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>Unknown item</faultstring></soap:Fault>",
                s => s.doChangePriceItem("session-1", ref itemId, 0, false, 0, false, 1f, true)));
            Assert.Equal("Unknown item", ex.Message);
        }
    }
}
