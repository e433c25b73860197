// Stands in for the Czech Post B2B parcel service (011 CzechPostClient; its base address is
// http://127.0.0.1:<Port>/services/POLService/v1/): POST sendParcels takes a transaction and gives each
// recordID a parcel code (the unit's prefix, a counter with its check digit, "CZ"); POST getResultParcels
// answers CzechPostUnfinished times UNFINISHED_PROCESS, then the codes. Both ways go through 011's own
// XmlSerializer types; the transactions are kept in czechpost.json. The client certificate is not checked.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text.RegularExpressions;
using System.Xml;
using System.Xml.Serialization;
using Newtonsoft.Json;
using Ralvaro.Integration.CzechPost;

namespace Ralvaro.StandIns
{
    static class CzechPost
    {
        class State
        {
            public long Counter;
            public Dictionary<string, Transaction> Transactions = new Dictionary<string, Transaction>();
        }

        class Transaction
        {
            public int Unfinished;
            /// <summary>recordID -> parcel code.</summary>
            public Dictionary<string, string> Codes = new Dictionary<string, string>();
        }

        static string StateFile => Path.Combine(Program.DataFolder, "czechpost.json");

        public static void Register()
        {
            Program.Route("POST", "services/POLService/v1/sendParcels", SendParcels);
            Program.Route("POST", "services/POLService/v1/getResultParcels", GetResultParcels);
        }

        static Reply SendParcels(HttpListenerRequest request, Match match)
        {
            var content = Deserialize<b2bRequest>(Program.ReadBody(request));
            var parcels = (content.Data as b2bRequestServiceData)?.content as sendParcels
                ?? throw new InvalidDataException("The request holds no sendParcels.");
            State state = Load();
            var transaction = new Transaction();
            foreach (doParcelParams parcel in (parcels.doParcelData ?? new doParcelData[0]).Select(x => x.doParcelParams))
                transaction.Codes[parcel.recordID] = ParcelCode(parcel.prefixParcelCode, ++state.Counter);
            string id = Guid.NewGuid().ToString();
            state.Transactions[id] = transaction;
            Save(state);
            return Serialize(new b2bASyncResponse
            {
                header = new b2bASyncResponseHeader { idTransaction = id, timeStamp = DateTime.Now, timeStampProcessing = DateTime.Now, b2bRequestHeader = content.Header },
            });
        }

        static Reply GetResultParcels(HttpListenerRequest request, Match match)
        {
            var content = Deserialize<b2bRequest>(Program.ReadBody(request));
            State state = Load();
            var result = new getResultParcelsResponse { doParcelHeaderResult = new doParcelHeaderResult() };
            if (!state.Transactions.TryGetValue(content.Data as string ?? "", out Transaction transaction))
                result.doParcelHeaderResult.doParcelStateResponse = new[] { new doParcelStateResponse { responseCode = "2", responseText = "UNKNOWN_TRANSACTION" } };
            else if (transaction.Unfinished < int.Parse(Program.Setting("CzechPostUnfinished")))
            {
                transaction.Unfinished++;
                Save(state);
                result.doParcelHeaderResult.doParcelStateResponse = new[] { new doParcelStateResponse { responseCode = "19", responseText = "UNFINISHED_PROCESS" } };
            }
            else
            {
                // Every record gets code 1 OK in this stub, which makes no check of the parcel
                // data; the real Czech Post service validates each parcel and can answer an error
                // for a single record.
                result.doParcelHeaderResult.doParcelStateResponse = new[] { new doParcelStateResponse { responseCode = "1", responseText = "OK" } };
                result.doParcelParamResult = transaction.Codes.Select(x => new doParcelParamResult
                {
                    recordNumber = x.Key,
                    parcelCode = x.Value,
                    doParcelStateResponse = new[] { new doParcelStateResponse { responseCode = "1", responseText = "OK" } },
                }).ToArray();
            }
            return Serialize(new b2bSyncResponse
            {
                Header = new b2bSyncResponseHeader { TimeStamp = DateTime.Now, B2bRequestHeader = content.Header },
                ServiceData = new b2bRequestServiceData { content = result },
            });
        }

        /// <summary>An S10 item number: prefix, 8-digit serial, check digit (weights 8 6 4 2 3 5 9 7, mod 11), country.</summary>
        static string ParcelCode(string prefix, long counter)
        {
            string serial = (counter % 100000000).ToString("D8");
            int check = 11 - serial.Select((digit, i) => (digit - '0') * new[] { 8, 6, 4, 2, 3, 5, 9, 7 }[i]).Sum() % 11;
            return $"{prefix}{serial}{(check == 10 ? 0 : check == 11 ? 5 : check)}CZ";
        }

        static State Load() => File.Exists(StateFile) ? JsonConvert.DeserializeObject<State>(File.ReadAllText(StateFile)) : new State();

        static void Save(State state) => File.WriteAllText(StateFile, JsonConvert.SerializeObject(state, Newtonsoft.Json.Formatting.Indented));

        static T Deserialize<T>(string content)
        {
            using (var reader = XmlReader.Create(new StringReader(content)))
                return (T)new XmlSerializer(typeof(T)).Deserialize(reader);
        }

        static Reply Serialize<T>(T content)
        {
            using (var text = new XmlStringWriter())
            {
                using (var writer = XmlWriter.Create(text))
                    new XmlSerializer(typeof(T)).Serialize(writer, content);
                return Reply.Text(200, "application/xml; charset=utf-8", text.ToString());
            }
        }
    }
}
