/*
 * Submits parcels to the Czech Post B2B service and stores the outcome. ExecuteAsync first gives
 * every unitless parcel one unit and saves. It then sends all units in one request and records a
 * transaction row keyed by the returned transaction id. Next it fetches results for that id and,
 * when the header state is "OK", links each parcel to the transaction and copies parcel codes onto
 * units. It ends by building a text report. Both service calls read the JSON configuration from
 * the first Setting row and open a certificate-authenticated client that is disposed after each
 * call.
 */
using Ralvaro.Integration.CzechPost;
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Properties;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading.Tasks;

namespace Ralvaro.Platform.Integration.CzechPost
{
    public class CzechPostParcelSendHandler
    {
        private readonly Context context;
        /// <summary>
        /// Maps a parcel's ParcelType.Id to the prefixParcelCode sent for each of its units;
        /// several types share "RR", and an Id missing here makes the indexer in CreateParcelData
        /// throw KeyNotFoundException.
        /// </summary>
        private readonly IDictionary<int, string> prefixMapping = new Dictionary<int, string>
        {
            // DR
            { 1, "RR" },
            { 8, "RR" },
            { 9, "RR" },
            { 10, "RR" },

            // DN, DR IN
            { 2, "BA" },

            // CP
            { 3, "B" },
            
            // BALÍKY
            { 4, "NP" },

            // ZÁSILKA
            { 5, "DR" },

            // EXPRES DR
            { 6, "EE" },

            // CENOVÝ
            { 7, "VL" },
        };

        public CzechPostParcelSendHandler(Context context)
        {
            this.context = context;
        }

        /// <summary>
        /// parcels is enumerated several times (unit check, send, linking, report), so it must
        /// yield the same Parcel objects each time, or units added in the first pass would not be
        /// the ones sent and reported.
        /// </summary>
        public async Task<CzechPostParcelSendResult> ExecuteAsync(IEnumerable<Parcel> parcels, DateTime transmissionDate, bool transmissionEnd)
        {
            foreach (Parcel parcel in parcels)
            {
                // A parcel without units would add no doParcelData, so one unit is created, using
                // the weight unit from the first Setting row.
                if (!parcel.Units.Any())
                {
                    ParcelUnit unit = this.context.ParcelUnit.Create();
                    unit.WeightUnit = this.context.Setting.First().ParcelDefaultWeightUnit;

                    parcel.Units.Add(unit);
                    this.context.ParcelUnit.Add(unit);
                }
            }

            // Saved before sending because each unit's Id becomes its recordID, and results are
            // later matched back by that Id.
            await this.context.SaveChangesAsync();

            b2bASyncResponse sendParcelResponse = await SendParcelsAsync(parcels, transmissionDate, transmissionEnd);

            IntegrationCzechPostTransaction integrationTransaction = this.context.IntegrationCzechPostTransaction.Create();
            // The service's transaction id is stored as GUID bytes; if it does not parse, a random
            // GUID is stored instead, while the raw string is still used for the results query
            // below.
            integrationTransaction.Id = GetTransactionId(sendParcelResponse.header.idTransaction).ToByteArray();
            integrationTransaction.Date = transmissionDate;

            this.context.IntegrationCzechPostTransaction.Add(integrationTransaction);

            await this.context.SaveChangesAsync();

            b2bSyncResponse getResultResponse = await GetParcelResults(sendParcelResponse.header.idTransaction);
            // Single() requires exactly one header state entry; only the text "OK" links parcels
            // and assigns codes, otherwise parcels stay unlinked.
            if ((getResultResponse.ServiceData.content as getResultParcelsResponse).doParcelHeaderResult.doParcelStateResponse.Single().responseText == "OK")
            {
                foreach (Parcel parcel in parcels)
                {
                    parcel.IntegrationCzechPostParcel = this.context.IntegrationCzechPostParcel.Create();
                    // The link row takes the parcel's own Id, giving one link record per parcel.
                    parcel.IntegrationCzechPostParcel.Id = parcel.Id;
                    parcel.IntegrationCzechPostParcel.TransactionId = integrationTransaction.Id;

                    foreach (ParcelUnit unit in parcel.Units)
                    {
                        // First() throws if any unit lacks a result whose recordNumber equals its
                        // Id as a string; a blank parcelCode leaves the unit's existing Code
                        // unchanged.
                        doParcelParamResult item = (getResultResponse.ServiceData.content as getResultParcelsResponse).doParcelParamResult.First(x => x.recordNumber == unit.Id.ToString());
                        if (!string.IsNullOrWhiteSpace(item.parcelCode))
                        {
                            unit.Code = item.parcelCode;
                        }
                    }

                    this.context.IntegrationCzechPostParcel.Add(parcel.IntegrationCzechPostParcel);
                }
            }

            // Runs on both branches; after a non-OK header there are no links or codes from this
            // step to save.
            await this.context.SaveChangesAsync();

            return CreateSendResult(parcels, getResultResponse.ServiceData.content as getResultParcelsResponse);
        }

        /// <summary>
        /// Any string not in a GUID format raises FormatException and falls back to Guid.NewGuid();
        /// a null string raises ArgumentNullException, which is not caught here.
        /// </summary>
        private Guid GetTransactionId(string transactionId)
        {
            try { return Guid.Parse(transactionId); }
            catch (FormatException) { return Guid.NewGuid(); }
        }

        /// <summary>
        /// Every unit of every parcel becomes one doParcelData entry in a single request, so a
        /// parcel with three units yields three entries sharing one header.
        /// </summary>
        private async Task<b2bASyncResponse> SendParcelsAsync(IEnumerable<Parcel> parcels, DateTime transmissionDate, bool transmissionEnd)
        {
            CzechPostConfiguration configuration = JsonConvert.DeserializeObject<CzechPostConfiguration>((await this.context.Setting.FirstAsync()).IntegrationCzechPostConfiguration);

            X509Certificate2 certificate = new X509Certificate2(configuration.Certificate, configuration.CertificatePassword);
            using (CzechPostClient client = new CzechPostClient(certificate, configuration.ServiceUrl))
            {
                return await client.SendParcelsAsync(new b2bRequest
                {
                    Header = new b2bRequestHeader
                    {
                        idExtTransaction = "1",
                        timeStamp = DateTime.Now,
                        idContract = configuration.ContractId.ToString()
                    },
                    Data = new b2bRequestServiceData
                    {
                        content = new sendParcels
                        {
                            doParcelHeader = new doParcelHeader
                            {
                                transmissionDate = transmissionDate.ToString("dd.MM.yyyy"),
                                customerID = configuration.CustomerId,
                                postCode = configuration.PostCode,
                                locationNumber = configuration.LocationNumber,
                                senderCustCardNum = configuration.CustomerCardNumber,
                                transmissionEnd = transmissionEnd ? 1 : 0,
                                transmissionEndSpecified = true
                            },
                            doParcelData = parcels.SelectMany(x => x.Units).Select(x => CreateParcelData(x, configuration)).ToArray()
                        }
                    }
                });
            }
        }

        /// <summary>
        /// Repeats the configuration and certificate loading of SendParcelsAsync and passes the
        /// transaction id string as the request data.
        /// </summary>
        private async Task<b2bSyncResponse> GetParcelResults(string transactionId)
        {
            CzechPostConfiguration configuration = JsonConvert.DeserializeObject<CzechPostConfiguration>((await this.context.Setting.FirstAsync()).IntegrationCzechPostConfiguration);

            X509Certificate2 certificate = new X509Certificate2(configuration.Certificate, configuration.CertificatePassword);
            using (CzechPostClient client = new CzechPostClient(certificate, configuration.ServiceUrl))
            {
                return await client.GetResultParcelsAsync(new b2bRequest
                {
                    Header = new b2bRequestHeader
                    {
                        idExtTransaction = "1",
                        timeStamp = DateTime.Now,
                        idContract = configuration.ContractId.ToString()
                    },
                    Data = transactionId
                });
            }
        }

        /// <summary>
        /// recordID is the unit Id in both params and address, which is what the result lookup in
        /// ExecuteAsync matches against.
        /// </summary>
        private doParcelData CreateParcelData(ParcelUnit source, CzechPostConfiguration configuration)
        {
            doParcelData destination = new doParcelData
            {
                doParcelParams = new doParcelParams
                {
                    recordID = source.Id.ToString(),
                    prefixParcelCode = this.prefixMapping[source.Parcel.ParcelType.Id],
                    currency = "CZK"
                },
                doParcelAddress = new doParcelAddress
                {
                    recordID = source.Id.ToString(),
                    companyName = source.Parcel.Company,
                    aditionAddress = !string.IsNullOrEmpty(source.Parcel.Company) ? source.Parcel.Name + " " + source.Parcel.Surname : null,
                    firstName = source.Parcel.Name,
                    surname = source.Parcel.Surname,
                    subject = "F",
                    zipCode = source.Parcel.Zip,
                    isoCountry = CountryCode.CzechRepublic,
                    mobileNumber = source.Parcel.Phone,
                    emailAddress = source.Parcel.Email
                }
            };

            // Type 4 sends no street or city; the zip code and the other address fields are still
            // sent.
            if (source.Parcel.ParcelType.Id != 4)
            {
                destination.doParcelAddress.street = source.Parcel.Street;
                destination.doParcelAddress.city = source.Parcel.City;
            }

            List<doParcelServices> services = new List<doParcelServices>();
            // A positive Cash sets the amount and adds three services together; zero or negative
            // Cash adds none of them.
            if (source.Parcel.Cash > 0)
            {
                destination.doParcelParams.amount = source.Parcel.Cash;
                destination.doParcelParams.amountSpecified = true;

                services.Add(new doParcelServices { service = CzechPostServiceCode.Value });
                services.Add(new doParcelServices { service = CzechPostServiceCode.CashOnDeliveryWithoutReceipt });
                services.Add(new doParcelServices { service = CzechPostServiceCode.StatusNotification });
            }

            if (!string.IsNullOrEmpty(source.Parcel.Variab))
            {
                destination.doParcelParams.vsVoucher = source.Parcel.Variab;
                destination.doParcelParams.vsVoucherSpecified = true;
            }
            
            // Types 1, 8, 9 and 10 each add one registered-letter service, and 9 and 10 also add
            // Economy; other types add nothing here.
            if (source.Parcel.ParcelType.Id == 1)
            {
                services.Add(new doParcelServices { service = CzechPostServiceCode.RegisteredLetter });
            }
            else if (source.Parcel.ParcelType.Id == 8)
            {
                services.Add(new doParcelServices { service = CzechPostServiceCode.RegisteredLetterStandard });
            }
            else if (source.Parcel.ParcelType.Id == 9)
            {
                services.Add(new doParcelServices { service = CzechPostServiceCode.RegisteredLetter });
                services.Add(new doParcelServices { service = CzechPostServiceCode.Economy });
            }
            else if (source.Parcel.ParcelType.Id == 10)
            {
                services.Add(new doParcelServices { service = CzechPostServiceCode.RegisteredLetterStandard });
                services.Add(new doParcelServices { service = CzechPostServiceCode.Economy });
            }

            // A null or empty Configuration means no per-parcel options, so the Size, Fragile and
            // Voluminous checks below are skipped.
            CzechPostParcelConfiguration parcelConfiguration = !string.IsNullOrEmpty(source.Parcel.Configuration) ? JsonConvert.DeserializeObject<CzechPostParcelConfiguration>(source.Parcel.Configuration) : null;
            // For types 2, 4, 5 and 7, Price is sent as insured value and at most one size service
            // is chosen, in order: Above30Kg for type 5 when the unit's weight in kilograms
            // exceeds 31.5, else the parcel's Size, else DefaultParcelSize. A type 5 unit at 32 kg
            // gets Above30Kg even when a Size is set.
            if (source.Parcel.ParcelType.Id == 2 || source.Parcel.ParcelType.Id == 4 || source.Parcel.ParcelType.Id == 5 || source.Parcel.ParcelType.Id == 7)
            {
                destination.doParcelParams.insuredValue = source.Parcel.Price;
                destination.doParcelParams.insuredValueSpecified = true;

                if (source.Parcel.ParcelType.Id == 5 && ParcelHelper.GetWeight(source, Model.WeightUnitType.Kilogram) > 31.5m)
                {
                    services.Add(new doParcelServices { service = CzechPostServiceCode.Above30Kg });
                }
                else if (parcelConfiguration != null && parcelConfiguration.Size != null)
                {
                    services.Add(new doParcelServices { service = parcelConfiguration.Size });
                }
                else if (configuration.DefaultParcelSize != null)
                {
                    services.Add(new doParcelServices { service = configuration.DefaultParcelSize });
                }
            }

            // Weight is sent, converted to kilograms, only when the unit's stored Weight is
            // positive.
            if (source.Weight > 0m)
            {
                decimal weight = ParcelHelper.GetWeight(source, Model.WeightUnitType.Kilogram);

                destination.doParcelParams.weight = weight;
                destination.doParcelParams.weightSpecified = true;
            }

            // Each unit gets its 1-based position and the total: the second of three units sends
            // sequence "2" and quantity "3".
            if (source.Parcel.Units.Count > 1)
            {
                destination.doParcelParams.sequenceParcel = (source.Parcel.Units.IndexOf(source) + 1).ToString();
                destination.doParcelParams.quantityParcel = source.Parcel.Units.Count.ToString();

                services.Add(new doParcelServices { service = CzechPostServiceCode.MultiUnit });
            }

            if (parcelConfiguration != null && parcelConfiguration.Fragile)
            {
                services.Add(new doParcelServices { service = CzechPostServiceCode.Fragile });
            }

            if (parcelConfiguration != null && parcelConfiguration.Voluminous)
            {
                services.Add(new doParcelServices { service = CzechPostServiceCode.Voluminous });
            }

            // With no services collected, doParcelServices is left unset rather than given an
            // empty array.
            if (services.Any())
            {
                destination.doParcelServices = services.ToArray();
            }

            return destination;
        }
        /// <summary>
        /// Builds semicolon-separated lines under a header row, one per parcel: Id, recipient name,
        /// trimmed parcel code, and state texts joined by ", ", each followed in parentheses by its
        /// description from the code table when known.
        /// </summary>
        private CzechPostParcelSendResult CreateSendResult(IEnumerable<Parcel> parcels, getResultParcelsResponse response)
        {
            List<string> lines = new List<string> { "ID;Adresát;Kód;Poznámka" };

            // The code table is UTF-8 JSON stored in the resources and is read again on each call.
            CzechPostParcelStateResponseCode[] codes = JsonConvert.DeserializeObject<CzechPostParcelStateResponseCode[]>(Encoding.UTF8.GetString(Resources.IntegrationCzechPostResponseCode));
            foreach (Parcel parcel in parcels)
            {
                // Only the parcel's first unit is looked up, so other units' codes and states are
                // not reported; First() below throws if that unit has no result.
                IEnumerable<doParcelParamResult> result = response.doParcelParamResult.Where(x => x.recordNumber == parcel.Units.First().Id.ToString());
                List<string> statuses = new List<string>();

                foreach (doParcelStateResponse stateResponse in result.SelectMany(x => x.doParcelStateResponse))
                {
                    // SingleOrDefault throws if the table holds a code twice; an unknown code
                    // leaves only the bare response text.
                    CzechPostParcelStateResponseCode code = codes.SingleOrDefault(y => y.responseCode == stateResponse.responseCode);
                    statuses.Add(code != null ? $"{stateResponse.responseText} ({code.responseText})" : stateResponse.responseText);
                }

                lines.Add(string.Format("{0};{1};{2};{3}", parcel.Id, ParcelHelper.GetRecipientName(parcel), result.First().parcelCode.Trim(), string.Join(", ", statuses)));
            }

            return new CzechPostParcelSendResult
            {
                Status = GetResultStatusType(response),
                Message = string.Join("\r\n", lines)
            };
        }

        /// <summary>
        /// Status comes from the header's single state entry, not the per-unit results: "OK" gives
        /// Success, any other text Failure.
        /// </summary>
        private CzechPostParcelSendResult.StatusType GetResultStatusType(getResultParcelsResponse response)
        {
            string status = response.doParcelHeaderResult.doParcelStateResponse.Single().responseText;

            if (status != "OK")
            {
                return CzechPostParcelSendResult.StatusType.Failure;
            }

            return CzechPostParcelSendResult.StatusType.Success;
        }
    }
}
