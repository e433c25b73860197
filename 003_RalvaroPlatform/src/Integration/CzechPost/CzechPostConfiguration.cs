namespace Ralvaro.Platform.Integration.CzechPost
{
    /// <summary>
    /// Czech Post contract data, kept as JSON in Setting.IntegrationCzechPostConfiguration.
    /// </summary>
    public class CzechPostConfiguration
    {
        /// <summary>
        /// Address of the parcel service, ending with a slash, e.g.
        /// https://b2b.postaonline.cz/services/POLService/v1/.
        /// </summary>
        public string ServiceUrl { get; set; }

        /// <summary>
        /// Client certificate as PKCS#12 bytes (base64 in the JSON).
        /// </summary>
        public byte[] Certificate { get; set; }

        public string CertificatePassword { get; set; }

        public long ContractId { get; set; }

        public string CustomerId { get; set; }

        public string CustomerCardNumber { get; set; }

        public string PostCode { get; set; }

        public int LocationNumber { get; set; }

        /// <summary>
        /// Service code of the size sent when a parcel sets none.
        /// </summary>
        public string DefaultParcelSize { get; set; }
    }

    /// <summary>
    /// Czech Post options of one parcel, kept as JSON in Parcel.Configuration.
    /// </summary>
    public class CzechPostParcelConfiguration
    {
        /// <summary>
        /// Service code of the parcel size.
        /// </summary>
        public string Size { get; set; }

        public bool Fragile { get; set; }

        public bool Voluminous { get; set; }
    }
}
