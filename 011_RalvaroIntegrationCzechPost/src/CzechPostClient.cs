using System;
using System.Linq;
using System.Net.Http;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading.Tasks;
using System.Xml;
using System.Xml.Serialization;

namespace Ralvaro.Integration.CzechPost
{
    public class CzechPostClient : IDisposable
    {
        private readonly HttpClient httpClient;

        /// <summary>
        /// The operations are paths relative to baseAddress, so it ends with a slash; the service
        /// itself is https://b2b.postaonline.cz/services/POLService/v1/.
        /// </summary>
        public CzechPostClient(X509Certificate2 certificate, string baseAddress)
        {
            WebRequestHandler handler = new WebRequestHandler();
            handler.ClientCertificates.Add(certificate);
            httpClient = new HttpClient(handler)
            {
                BaseAddress = new Uri(baseAddress),
            };
        }

        public async Task GetStatsAsync(DateTime beginDate, DateTime endDate)
        {
            var content = new b2bRequest
            {
                Header = new b2bRequestHeader(),
                Data = new b2bRequestServiceData
                {
                    content = new getStats
                    {
                        DateBegin = beginDate,
                        DateEnd = endDate,
                    }
                }
            };

            var requestString = SerializeContent(content);
            var response = await (await httpClient.PostAsync("getStats", new StringContent(requestString)))
                .Content.ReadAsStringAsync();

            DeserializeContent<b2bSyncResponse>(response);
        }

        public async Task<b2bASyncResponse> SendParcelsAsync(b2bRequest content)
        {
            var requestString = SerializeContent(content);
            var response = await (await httpClient.PostAsync("sendParcels", new StringContent(requestString)))
                .Content.ReadAsStringAsync();

            return DeserializeContent<b2bASyncResponse>(response);
        }

        public async Task<b2bSyncResponse> GetResultParcelsAsync(b2bRequest content)
        {
            var requestString = SerializeContent(content);
            string response;
            while (true)
            {
                response = await (await httpClient.PostAsync("getResultParcels", new StringContent(requestString)))
                    .Content.ReadAsStringAsync();
                if (!response.Contains("UNFINISHED_PROCESS"))
                    break;

                await Task.Delay(1000);
            }

            return DeserializeContent<b2bSyncResponse>(response);
        }

        private string SerializeContent<T>(T content)
        {
            XmlSerializer serializer = new XmlSerializer(typeof(T));
            using (var stringWriter = new XmlStringWriter())
            {
                using (var writer = XmlWriter.Create(stringWriter))
                {
                    serializer.Serialize(writer, content);
                    return stringWriter.ToString();
                }
            }
        }

        private T DeserializeContent<T>(string content)
        {
            XmlSerializer serializer = new XmlSerializer(typeof(T));
            using (var text = new System.IO.StringReader(content))
            {
                using (var reader = XmlReader.Create(text))
                {
                    return (T)serializer.Deserialize(reader);
                }
            }
        }

        public void Dispose()
        {
            httpClient.Dispose();
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="https://b2b.postaonline.cz/schema/B2BCommon-v1", IsNullable=false)]
    public class b2bRequest
    {
    
        private b2bRequestHeader headerField;
    
        private object dataField;

        [System.Xml.Serialization.XmlElementAttribute(ElementName="header")]
        public b2bRequestHeader Header
        {
            get
            {
                return this.headerField;
            }
            set
            {
                this.headerField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("idTransaction", typeof(string), ElementName="idTransaction")]
        [System.Xml.Serialization.XmlElementAttribute("serviceData", typeof(b2bRequestServiceData), ElementName="serviceData")]
        public object Data
        {
            get
            {
                return this.dataField;
            }
            set
            {
                this.dataField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="https://b2b.postaonline.cz/schema/B2BCommon-v1", IsNullable=false)]
    public class b2bSyncResponse
    {
    
        private b2bSyncResponseHeader headerField;
    
        private b2bRequestServiceData serviceDataField;

        [System.Xml.Serialization.XmlElementAttribute(ElementName="header")]
        public b2bSyncResponseHeader Header
        {
            get
            {
                return this.headerField;
            }
            set
            {
                this.headerField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(ElementName="serviceData")]
        public b2bRequestServiceData ServiceData
        {
            get
            {
                return this.serviceDataField;
            }
            set
            {
                this.serviceDataField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="https://b2b.postaonline.cz/schema/B2BCommon-v1", IsNullable=false)]
    public class b2bASyncResponse
    {

        public b2bASyncResponseHeader header { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class b2bRequestHeader
    {

        public string idExtTransaction { get; set; }

        public System.DateTime timeStamp { get; set; }

        public string idContract { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class b2bRequestServiceData
    {

        [System.Xml.Serialization.XmlElementAttribute("getResultParcelsResponse", typeof(getResultParcelsResponse), Namespace="https://b2b.postaonline.cz/schema/POLServices-v1", ElementName="getResultParcelsResponse")]
        [System.Xml.Serialization.XmlElementAttribute("getStats", typeof(getStats), Namespace="https://b2b.postaonline.cz/schema/POLServices-v1", ElementName="getStats")]
        [System.Xml.Serialization.XmlElementAttribute("getStatsResponse", typeof(getStatsResponse), Namespace="https://b2b.postaonline.cz/schema/POLServices-v1", ElementName="getStatsResponse")]
        [System.Xml.Serialization.XmlElementAttribute("sendParcels", typeof(sendParcels), Namespace="https://b2b.postaonline.cz/schema/POLServices-v1", ElementName="sendParcels")]
        public b2bRequestServiceDataContent content { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class b2bSyncResponseHeader
    {

        [XmlElementAttribute(ElementName="timeStamp")]
        public System.DateTime TimeStamp { get; set; }

        [XmlElementAttribute(ElementName="b2bRequestHeader")]
        public b2bRequestHeader B2bRequestHeader { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class getStats : b2bRequestServiceDataContent
    {
        [System.Xml.Serialization.XmlElementAttribute("dateBegin", DataType="date", ElementName = "dateBegin")]
        public System.DateTime DateBegin { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("dateEnd", DataType = "date", ElementName = "dateEnd")]
        public System.DateTime DateEnd { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class getStatsResponse : b2bRequestServiceDataContent
    {

        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string importAll { get; set; }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "positiveInteger")]
        public string importErr { get; set; }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "positiveInteger")]
        public string importOk { get; set; }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "positiveInteger")]
        public string parcels { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(getStats))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(getStatsResponse))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(sendParcels))]
    public class b2bRequestServiceDataContent
    {

    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class sendParcels : b2bRequestServiceDataContent
    {

        public doParcelHeader doParcelHeader { get; set; }

        [System.Xml.Serialization.XmlElementAttribute()]
        public doParcelData[] doParcelData { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelHeader
    {

        private int transmissionEndField;


        private bool transmissionEndFieldSpecified;


        public string transmissionDate { get; set; }


        public int transmissionEnd
        {
            get
            {
                return this.transmissionEndField;
            }
            set
            {
                this.transmissionEndField = value;
            }
        }


        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool transmissionEndSpecified
        {
            get
            {
                return this.transmissionEndFieldSpecified;
            }
            set
            {
                this.transmissionEndFieldSpecified = value;
            }
        }


        public string customerID { get; set; }


        public string postCode { get; set; }


        public int locationNumber { get; set; }

        public string senderCustCardNum { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelData
    {
        public doParcelParams doParcelParams { get; set; }

        [System.Xml.Serialization.XmlElementAttribute()]
        public doParcelServices[] doParcelServices { get; set; }

        public doParcelAddress doParcelAddress { get; set; }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelParams
    {

        private string recordIDField;


        private string parcelCodeField;


        private string prefixParcelCodeField;


        private decimal weightField;


        private bool weightFieldSpecified;


        private decimal insuredValueField;


        private bool insuredValueFieldSpecified;


        private decimal amountField;


        private bool amountFieldSpecified;


        private string currencyField;


        private bool vsVoucherFieldSpecified;


        private decimal vsParcelField;


        private bool vsParcelFieldSpecified;


        private string sequenceParcelField;


        private string quantityParcelField;


        private string noteField;


        private string notePrintField;


        private string lengthField;


        private string widthField;


        private string heightField;


        private string mrnField;


        private string referenceNumberField;


        private string palletsField;


        private string specSymField;


        private string note2Field;


        private string numSignField;


        private string scoreField;


        private string orderNumberZPROField;

        public doParcelParams()
        {
            this.currencyField = "CZK";
        }

        public string recordID
        {
            get
            {
                return this.recordIDField;
            }
            set
            {
                this.recordIDField = value;
            }
        }


        public string parcelCode
        {
            get
            {
                return this.parcelCodeField;
            }
            set
            {
                this.parcelCodeField = value;
            }
        }


        public string prefixParcelCode
        {
            get
            {
                return this.prefixParcelCodeField;
            }
            set
            {
                this.prefixParcelCodeField = value;
            }
        }


        public decimal weight
        {
            get
            {
                return this.weightField;
            }
            set
            {
                this.weightField = value;
            }
        }


        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool weightSpecified
        {
            get
            {
                return this.weightFieldSpecified;
            }
            set
            {
                this.weightFieldSpecified = value;
            }
        }


        public decimal insuredValue
        {
            get
            {
                return this.insuredValueField;
            }
            set
            {
                this.insuredValueField = value;
            }
        }


        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool insuredValueSpecified
        {
            get
            {
                return this.insuredValueFieldSpecified;
            }
            set
            {
                this.insuredValueFieldSpecified = value;
            }
        }


        public decimal amount
        {
            get
            {
                return this.amountField;
            }
            set
            {
                this.amountField = value;
            }
        }


        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool amountSpecified
        {
            get
            {
                return this.amountFieldSpecified;
            }
            set
            {
                this.amountFieldSpecified = value;
            }
        }


        [System.ComponentModel.DefaultValueAttribute("CZK")]
        public string currency
        {
            get
            {
                return this.currencyField;
            }
            set
            {
                this.currencyField = value;
            }
        }


        public string vsVoucher
        {
            get;
            set;
        }


        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool vsVoucherSpecified
        {
            get
            {
                return this.vsVoucherFieldSpecified;
            }
            set
            {
                this.vsVoucherFieldSpecified = value;
            }
        }


        public decimal vsParcel
        {
            get
            {
                return this.vsParcelField;
            }
            set
            {
                this.vsParcelField = value;
            }
        }


        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool vsParcelSpecified
        {
            get
            {
                return this.vsParcelFieldSpecified;
            }
            set
            {
                this.vsParcelFieldSpecified = value;
            }
        }


        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string sequenceParcel
        {
            get
            {
                return this.sequenceParcelField;
            }
            set
            {
                this.sequenceParcelField = value;
            }
        }


        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string quantityParcel
        {
            get
            {
                return this.quantityParcelField;
            }
            set
            {
                this.quantityParcelField = value;
            }
        }


        public string note
        {
            get
            {
                return this.noteField;
            }
            set
            {
                this.noteField = value;
            }
        }


        public string notePrint
        {
            get
            {
                return this.notePrintField;
            }
            set
            {
                this.notePrintField = value;
            }
        }


        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string length
        {
            get
            {
                return this.lengthField;
            }
            set
            {
                this.lengthField = value;
            }
        }


        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string width
        {
            get
            {
                return this.widthField;
            }
            set
            {
                this.widthField = value;
            }
        }


        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string height
        {
            get
            {
                return this.heightField;
            }
            set
            {
                this.heightField = value;
            }
        }


        public string mrn
        {
            get
            {
                return this.mrnField;
            }
            set
            {
                this.mrnField = value;
            }
        }


        public string referenceNumber
        {
            get
            {
                return this.referenceNumberField;
            }
            set
            {
                this.referenceNumberField = value;
            }
        }


        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string pallets
        {
            get
            {
                return this.palletsField;
            }
            set
            {
                this.palletsField = value;
            }
        }


        public string specSym
        {
            get
            {
                return this.specSymField;
            }
            set
            {
                this.specSymField = value;
            }
        }


        public string note2
        {
            get
            {
                return this.note2Field;
            }
            set
            {
                this.note2Field = value;
            }
        }


        public string numSign
        {
            get
            {
                return this.numSignField;
            }
            set
            {
                this.numSignField = value;
            }
        }


        public string score
        {
            get
            {
                return this.scoreField;
            }
            set
            {
                this.scoreField = value;
            }
        }


        public string orderNumberZPRO
        {
            get
            {
                return this.orderNumberZPROField;
            }
            set
            {
                this.orderNumberZPROField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelServices
    {

        private string serviceField;

        public string service
        {
            get
            {
                return this.serviceField;
            }
            set
            {
                this.serviceField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelAddress
    {

        private string recordIDField;


        private string firstNameField;


        private string surnameField;


        private string companyNameField;


        private string aditionAddressField;


        private string subjectField;


        private string icField;


        private string dicField;


        private string specificationField;


        private string streetField;


        private string houseNumberField;


        private string sequenceNumberField;


        private string partCityField;


        private string cityField;


        private string zipCodeField;


        private string isoCountryField;


        private string subIsoCountryField;


        private string bankField;


        private string prefixAccountField;


        private string accountField;


        private string mobileNumberField;


        private string phoneNumberField;


        private string emailAddressField;


        private string custCardNumField;


        private string adviceInformation1Field;


        private string adviceInformation2Field;


        private string adviceInformation3Field;


        private string adviceInformation4Field;


        private string adviceInformation5Field;


        private string adviceInformation6Field;


        private string adviceNoteField;

        public string recordID
        {
            get
            {
                return this.recordIDField;
            }
            set
            {
                this.recordIDField = value;
            }
        }

        public string firstName
        {
            get
            {
                return this.firstNameField;
            }
            set
            {
                this.firstNameField = value;
            }
        }

        public string surname
        {
            get
            {
                return this.surnameField;
            }
            set
            {
                this.surnameField = value;
            }
        }

        public string companyName
        {
            get
            {
                return this.companyNameField;
            }
            set
            {
                this.companyNameField = value;
            }
        }

        public string aditionAddress
        {
            get
            {
                return this.aditionAddressField;
            }
            set
            {
                this.aditionAddressField = value;
            }
        }

        public string subject
        {
            get
            {
                return this.subjectField;
            }
            set
            {
                this.subjectField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string ic
        {
            get
            {
                return this.icField;
            }
            set
            {
                this.icField = value;
            }
        }

        public string dic
        {
            get
            {
                return this.dicField;
            }
            set
            {
                this.dicField = value;
            }
        }

        public string specification
        {
            get
            {
                return this.specificationField;
            }
            set
            {
                this.specificationField = value;
            }
        }

        public string street
        {
            get
            {
                return this.streetField;
            }
            set
            {
                this.streetField = value;
            }
        }

        public string houseNumber
        {
            get
            {
                return this.houseNumberField;
            }
            set
            {
                this.houseNumberField = value;
            }
        }

        public string sequenceNumber
        {
            get
            {
                return this.sequenceNumberField;
            }
            set
            {
                this.sequenceNumberField = value;
            }
        }

        public string partCity
        {
            get
            {
                return this.partCityField;
            }
            set
            {
                this.partCityField = value;
            }
        }

        public string city
        {
            get
            {
                return this.cityField;
            }
            set
            {
                this.cityField = value;
            }
        }

        public string zipCode
        {
            get
            {
                return this.zipCodeField;
            }
            set
            {
                this.zipCodeField = value;
            }
        }

        public string isoCountry
        {
            get
            {
                return this.isoCountryField;
            }
            set
            {
                this.isoCountryField = value;
            }
        }

        public string subIsoCountry
        {
            get
            {
                return this.subIsoCountryField;
            }
            set
            {
                this.subIsoCountryField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string bank
        {
            get
            {
                return this.bankField;
            }
            set
            {
                this.bankField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string prefixAccount
        {
            get
            {
                return this.prefixAccountField;
            }
            set
            {
                this.prefixAccountField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string account
        {
            get
            {
                return this.accountField;
            }
            set
            {
                this.accountField = value;
            }
        }

        public string mobileNumber
        {
            get
            {
                return this.mobileNumberField;
            }
            set
            {
                this.mobileNumberField = value;
            }
        }

        public string phoneNumber
        {
            get
            {
                return this.phoneNumberField;
            }
            set
            {
                this.phoneNumberField = value;
            }
        }

        public string emailAddress
        {
            get
            {
                return this.emailAddressField;
            }
            set
            {
                this.emailAddressField = value;
            }
        }

        public string custCardNum
        {
            get
            {
                return this.custCardNumField;
            }
            set
            {
                this.custCardNumField = value;
            }
        }

        public string adviceInformation1
        {
            get
            {
                return this.adviceInformation1Field;
            }
            set
            {
                this.adviceInformation1Field = value;
            }
        }

        public string adviceInformation2
        {
            get
            {
                return this.adviceInformation2Field;
            }
            set
            {
                this.adviceInformation2Field = value;
            }
        }

        public string adviceInformation3
        {
            get
            {
                return this.adviceInformation3Field;
            }
            set
            {
                this.adviceInformation3Field = value;
            }
        }

        public string adviceInformation4
        {
            get
            {
                return this.adviceInformation4Field;
            }
            set
            {
                this.adviceInformation4Field = value;
            }
        }

        public string adviceInformation5
        {
            get
            {
                return this.adviceInformation5Field;
            }
            set
            {
                this.adviceInformation5Field = value;
            }
        }

        public string adviceInformation6
        {
            get
            {
                return this.adviceInformation6Field;
            }
            set
            {
                this.adviceInformation6Field = value;
            }
        }

        public string adviceNote
        {
            get
            {
                return this.adviceNoteField;
            }
            set
            {
                this.adviceNoteField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class b2bASyncResponseHeader
    {

        private string idTransactionField;


        private System.DateTime timeStampField;


        private System.DateTime timeStampProcessingField;


        private b2bRequestHeader b2bRequestHeaderField;

        public string idTransaction
        {
            get
            {
                return this.idTransactionField;
            }
            set
            {
                this.idTransactionField = value;
            }
        }

        public System.DateTime timeStamp
        {
            get
            {
                return this.timeStampField;
            }
            set
            {
                this.timeStampField = value;
            }
        }

        public System.DateTime timeStampProcessing
        {
            get
            {
                return this.timeStampProcessingField;
            }
            set
            {
                this.timeStampProcessingField = value;
            }
        }

        public b2bRequestHeader b2bRequestHeader
        {
            get
            {
                return this.b2bRequestHeaderField;
            }
            set
            {
                this.b2bRequestHeaderField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class getResultParcelsResponse : b2bRequestServiceDataContent
    {

        private doParcelHeaderResult doParcelHeaderResultField;


        [System.Xml.Serialization.XmlElementAttribute()]
        private doParcelParamResult[] doParcelParamResultField;

        public doParcelHeaderResult doParcelHeaderResult
        {
            get
            {
                return this.doParcelHeaderResultField;
            }
            set
            {
                this.doParcelHeaderResultField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("doParcelParamResult")]
        public doParcelParamResult[] doParcelParamResult
        {
            get
            {
                return this.doParcelParamResultField;
            }
            set
            {
                this.doParcelParamResultField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelHeaderResult
    {

        private doParcelHeader doParcelHeaderField;


        [System.Xml.Serialization.XmlElementAttribute()]
        private doParcelStateResponse[] doParcelStateResponseField;

        public doParcelHeader doParcelHeader
        {
            get
            {
                return this.doParcelHeaderField;
            }
            set
            {
                this.doParcelHeaderField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("doParcelStateResponse")]
        public doParcelStateResponse[] doParcelStateResponse
        {
            get
            {
                return this.doParcelStateResponseField;
            }
            set
            {
                this.doParcelStateResponseField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelParamResult
    {

        private string recordNumberField;


        private string parcelCodeField;


        private doParcelStateResponse[] doParcelStateResponseField;

        public string recordNumber
        {
            get
            {
                return this.recordNumberField;
            }
            set
            {
                this.recordNumberField = value;
            }
        }

        public string parcelCode
        {
            get
            {
                return this.parcelCodeField;
            }
            set
            {
                this.parcelCodeField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("doParcelStateResponse")]
        public doParcelStateResponse[] doParcelStateResponse
        {
            get
            {
                return this.doParcelStateResponseField;
            }
            set
            {
                this.doParcelStateResponseField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0")]
    public class doParcelStateResponse
    {

        private string responseCodeField;


        private string responseTextField;

        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string responseCode
        {
            get
            {
                return this.responseCodeField;
            }
            set
            {
                this.responseCodeField = value;
            }
        }

        public string responseText
        {
            get
            {
                return this.responseTextField;
            }
            set
            {
                this.responseTextField = value;
            }
        }
    }

    public class XmlStringWriter : System.IO.StringWriter
    {
        public override Encoding Encoding
        {
            get { return Encoding.UTF8; }
        }
    }

    public static class CzechPostServiceCode
    {
        public static readonly string Economy = "1K";
        public static readonly string Value = "7";
        public static readonly string Voluminous = "10";
        public static readonly string Fragile = "11";
        public static readonly string Above30Kg = "29";
        /// <summary>
        /// Dobírka bez dokladu
        /// </summary>
        public static readonly string CashOnDeliveryWithoutReceipt = "41";
        /// <summary>
        /// Informace o doručení – pro balíky,metapacky a balíkovny
        /// </summary>
        public static readonly string StatusNotification = "45";
        /// <summary>
        /// Doporučená PS Balík Do ruky
        /// </summary>
        public static readonly string RegisteredLetter = "50";
        /// <summary>
        /// Doporučená PS Standard
        /// </summary>
        public static readonly string RegisteredLetterStandard = "51";
        /// <summary>
        /// MultiKus
        /// </summary>
        public static readonly string MultiUnit = "70";
    }
}
