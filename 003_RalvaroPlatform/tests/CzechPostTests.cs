/*
 * Runs CzechPostParcelSendHandler end to end against a local HTTP listener that decodes its XML
 * requests and answers them, then checks both the outgoing batch and what the handler stored on
 * the parcel. Send points the stored Czech Post configuration at that listener. Answer records
 * each request path and keeps the sendParcels content in sent, so the assertions can inspect what
 * was sent after the call returns. The getResultParcels answer echoes one parcel code per sent
 * record, built from its recordID, with the state chosen by the test.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using System.Xml.Serialization;
using Newtonsoft.Json;
using Ralvaro.Integration.CzechPost;
using WeightUnitType = Ralvaro.Model.WeightUnitType;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Database.Factories;
using Ralvaro.Platform.Integration.CzechPost;
using Xunit;

namespace Ralvaro.Platform.Tests
{
    /// <summary>
    /// Needs the database; the test's rows and setting change are rolled back. The parcel service
    /// is a loopback listener speaking the client's own XML types.
    /// </summary>
    public class CzechPostTests
    {
        /// <summary>
        /// Filled by the listener task in request order; xUnit creates a new instance per test, so
        /// each test starts with empty fields.
        /// </summary>
        readonly List<string> paths = new List<string>();
        sendParcels sent;

        /// <summary>
        /// Serializes a reply with the same XmlSerializer types the client uses, so the client can
        /// read it back.
        /// </summary>
        static string Serialize<T>(T value)
        {
            using (var writer = new XmlStringWriter())
            {
                new XmlSerializer(typeof(T)).Serialize(writer, value);
                return writer.ToString();
            }
        }

        // Answers sendParcels with a transaction id and getResultParcels with a code per sent unit.
        string Answer(string path, string body, string state)
        {
            paths.Add(path);
            if (path.EndsWith("sendParcels"))
            {
                // The body is unwrapped through b2bRequest and its service data down to the
                // sendParcels content; getResultParcels reads sent, so it must come after
                // sendParcels.
                sent = (sendParcels)((b2bRequestServiceData)((b2bRequest)new XmlSerializer(typeof(b2bRequest)).Deserialize(new StringReader(body))).Data).content;
                return Serialize(new b2bASyncResponse { header = new b2bASyncResponseHeader { idTransaction = "0f8fad5b-d9cb-469f-a165-70867728950e" } });
            }
            // Any other path gets the result reply; each record maps to code "DR" + recordID +
            // "CZ", which the first test expects on the units.
            return Serialize(new b2bSyncResponse
            {
                ServiceData = new b2bRequestServiceData
                {
                    content = new getResultParcelsResponse
                    {
                        doParcelHeaderResult = new doParcelHeaderResult { doParcelStateResponse = new[] { new doParcelStateResponse { responseCode = "1", responseText = state } } },
                        doParcelParamResult = sent.doParcelData.Select(x => new doParcelParamResult { recordNumber = x.doParcelParams.recordID, parcelCode = "DR" + x.doParcelParams.recordID + "CZ", doParcelStateResponse = new[] { new doParcelStateResponse { responseCode = "1", responseText = state } } }).ToArray()
                    }
                }
            });
        }

        CzechPostParcelSendResult Send(Context db, Parcel parcel, string state)
        {
            // Port 0 makes the system pick a free port; the probe is stopped so HttpListener can
            // bind that port.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            var url = "http://127.0.0.1:" + ((IPEndPoint)probe.LocalEndpoint).Port + "/v1/";
            probe.Stop();
            var listener = new HttpListener();
            listener.Prefixes.Add(url);
            listener.Start();
            // Handles one request at a time on a background task until the listener is closed in
            // finally.
            Task.Run(() =>
            {
                while (listener.IsListening)
                {
                    var context = listener.GetContext();
                    var reply = Encoding.UTF8.GetBytes(Answer(context.Request.Url.AbsolutePath, new StreamReader(context.Request.InputStream).ReadToEnd(), state));
                    context.Response.ContentLength64 = reply.Length;
                    context.Response.OutputStream.Write(reply, 0, reply.Length);
                    context.Response.Close();
                }
            });
            try
            {
                // The configuration is stored as JSON in the single Setting row, and test.pfx must
                // sit in the test's output folder; the change is undone with the test's
                // transaction.
                db.Setting.Single().IntegrationCzechPostConfiguration = JsonConvert.SerializeObject(new CzechPostConfiguration
                {
                    ServiceUrl = url, Certificate = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "test.pfx")), CertificatePassword = "test",
                    ContractId = 356, CustomerId = "U1", PostCode = "11000", LocationNumber = 2, DefaultParcelSize = "S"
                });
                db.Parcel.Add(parcel);
                // Blocks on the async handler, so the listener closes only after the whole
                // exchange; the date is expected back as transmissionDate "06.05.2024".
                return new CzechPostParcelSendHandler(db).ExecuteAsync(new[] { parcel }, new DateTime(2024, 5, 6), true).GetAwaiter().GetResult();
            }
            finally { listener.Close(); }
        }

        static Parcel Parcel(Context db, int type, decimal cash, params decimal[] grams)
        {
            var parcel = new ParcelFactory().Create(db);
            parcel.ParcelType = db.ParcelType.Find(type);
            parcel.Name = "Jan";
            parcel.Surname = "Novák";
            parcel.Street = "Dlouhá 1";
            parcel.City = "Praha";
            parcel.Zip = "11000";
            parcel.Cash = cash;
            parcel.Price = 1000;
            foreach (var weight in grams) parcel.Units.Add(new ParcelUnit { Weight = weight, WeightUnit = WeightUnitType.Gram });
            return parcel;
        }

        [Fact]
        public void SendBuildsOneRecordPerUnitAndStoresTheReturnedCodes()
        {
            using (var db = new TestContext())
            using (db.Database.BeginTransaction())
            {
                // Parcel type 5 with 500 cash on delivery and two units of 1500 g and 32000 g.
                var parcel = Parcel(db, 5, 500, 1500, 32000);

                var result = Send(db, parcel, "OK");

                Assert.Equal(new[] { "/v1/sendParcels", "/v1/getResultParcels" }, paths);
                Assert.Equal(new[] { "U1", "11000", "06.05.2024" }, new[] { sent.doParcelHeader.customerID, sent.doParcelHeader.postCode, sent.doParcelHeader.transmissionDate });
                var first = sent.doParcelData[0];
                Assert.Equal(new[] { parcel.Units[0].Id.ToString(), "DR", "Novák", "Praha" }, new[] { first.doParcelParams.recordID, first.doParcelParams.prefixParcelCode, first.doParcelAddress.surname, first.doParcelAddress.city });
                // The 1500 g unit is sent as 1.5, as GetWeight would give in kilograms; amount is
                // the cash and insuredValue the parcel price of 1000.
                Assert.Equal(new[] { 1.5m, 500m, 1000m }, new[] { first.doParcelParams.weight, first.doParcelParams.amount, first.doParcelParams.insuredValue });
                // Cash on delivery adds three services, the default size, and two units the multi-unit service.
                Assert.Equal(new[] { "7", "41", "45", "S", "70" }, first.doParcelServices.Select(x => x.service));
                // The 32000 g unit carries service 29, which the first unit's list does not.
                Assert.Contains("29", sent.doParcelData[1].doParcelServices.Select(x => x.service));
                // Units of a two-unit parcel are numbered 1 and 2; a record with any other
                // quantity would show as null and fail the check.
                Assert.Equal(new[] { "1", "2" }, sent.doParcelData.Select(x => x.doParcelParams.quantityParcel == "2" ? x.doParcelParams.sequenceParcel : null));

                Assert.Equal(CzechPostParcelSendResult.StatusType.Success, result.Status);
                Assert.Equal(parcel.Units.Select(x => "DR" + x.Id + "CZ"), parcel.Units.Select(x => x.Code));
                Assert.NotNull(parcel.IntegrationCzechPostParcel);
                // The message ends with parcel id, recipient name, first unit code and state,
                // separated by semicolons.
                Assert.EndsWith($"{parcel.Id};Jan Novák;DR{parcel.Units[0].Id}CZ;OK", result.Message);
            }
        }

        [Fact]
        public void BatchNotAcceptedStoresNoCodes()
        {
            using (var db = new TestContext())
            using (db.Database.BeginTransaction())
            {
                // Parcel type 1 with no cash on delivery and no weights given.
                var parcel = Parcel(db, 1, 0);

                var result = Send(db, parcel, "ERROR");

                Assert.Equal(CzechPostParcelSendResult.StatusType.Failure, result.Status);
                // A rejected batch leaves the unit code empty, not null, and attaches no Czech
                // Post record to the parcel.
                Assert.Equal(string.Empty, Assert.Single(parcel.Units).Code);
                Assert.Null(parcel.IntegrationCzechPostParcel);
                // Without cash on delivery the record carries only service 50.
                Assert.Equal(new[] { "50" }, sent.doParcelData[0].doParcelServices.Select(x => x.service));
            }
        }
    }
}
