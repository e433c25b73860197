/*
 * Holds the application settings as an entity in the setting table: per-module enable flags,
 * default statuses and types linked through foreign keys, the owner country, synchronization
 * numbers and integration configuration. Every static helper reads DB.Setting.First(), so the
 * first row is treated as the settings and an empty table makes First throw
 * InvalidOperationException. Besides reading and writing the first-startup flag, the helpers turn
 * stored logo and signature bytes into images, build folder paths and map owner keys to values for
 * export.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Ralvaro.Model;
using System.Data.Entity;
using System.Linq;
using System.Drawing;
using System.IO;

namespace Ralvaro.Platform.Database
{
    [Table("setting")]
    public class Setting : SettingBase
    {
        #region Buy

        public bool BuyEnabled { get; set; }
        /// <summary>
        /// Byte key for the BuyDefaultStatus navigation below; it is not nullable, so every row has
        /// to name a buy status.
        /// </summary>
        public byte BuyDefaultStatusId { get; set; }


        [ForeignKey(nameof(BuyDefaultStatusId))]
        public virtual BuyStatus BuyDefaultStatus { get; set; }

        #endregion


        #region Customer

        public bool CustomerEnabled { get; set; }

        #endregion


        #region Owner 

        /// <summary>
        /// Two-letter code that OwnerCountry resolves; GetAttribute reads the country's Name
        /// through that navigation.
        /// </summary>
        [StringLength(2)]
        public string OwnerCountryCode { get; set; }


        [ForeignKey(nameof(OwnerCountryCode))]
        public virtual Country OwnerCountry { get; set; }

        #endregion


        #region Product

        public int ProductDefaultQuantityOptimal { get; set; }

        #endregion


        #region Parcel

        public bool ParcelEnabled { get; set; }

        public WeightUnitType ParcelDefaultWeightUnit { get; set; }

        #endregion


        #region Payment 

        public bool PaymentEnabled { get; set; }

        #endregion


        #region Product

        public bool ProductEnabled { get; set; }

        #endregion


        #region Sell

        public bool SellEnabled { get; set; }
        /// <summary>
        /// Non-nullable key of SellDefaultPaymentType, so a default payment type is required.
        /// </summary>
        public short SellDefaultPaymentTypeId { get; set; }


        [ForeignKey(nameof(SellDefaultPaymentTypeId))]
        public virtual PaymentType SellDefaultPaymentType { get; set; }
        
        
        /// <summary>
        /// The ForeignKey attribute binds each of these navigations to the key property of the
        /// given name.
        /// </summary>
        [ForeignKey(nameof(SellDefaultStatusId))]
        public virtual SellStatus SellDefaultStatus { get; set; }


        [ForeignKey(nameof(SellDefaultDeliveryTypeId))]
        public virtual DeliveryType SellDefaultDeliveryType { get; set; }


        /// <summary>
        /// Two separate SellStatus links, one for prepaid and one for postpaid orders, each bound
        /// to its own key.
        /// </summary>
        [ForeignKey(nameof(OrderCompletePrepay))]
        public virtual SellStatus OrderStatusCompletePrePay { get; set; }

        [ForeignKey(nameof(OrderCompletePostpay))]
        public virtual SellStatus OrderStatusCompletePostPay { get; set; }

        #endregion


        #region Servis

        public bool ServisEnabled { get; set; }

        #endregion


        #region Synchronization

        /// <summary>
        /// Starts at 1 instead of the decimal default 0 on a new instance.
        /// </summary>
        public decimal SynchronizationPriceCoefficient { get; set; } = decimal.One;

        public int? SynchronizationPriceMaxDifference { get; set; }

        public int? SynchronizationPriceRounding { get; set; }
        #endregion


        #region Integration - Aukro

        public byte IntegrationAukroDefaultLength { get; set; }

        public short? IntegrationAukroDefaultTemplateId { get; set; }

        [StringLength(128)]
        public string IntegrationAukroTitleTemplate { get; set; }

        [StringLength(64)]
        public string IntegrationAukroFirstBankAccountNumber { get; set; }

        [StringLength(64)]
        public string IntegrationAukroSecondBankAccountNumber { get; set; }

        public bool IntegrationAukroImageCollectionEnabled { get; set; }

        /// <summary>
        /// An unbounded string, unlike the title and bank account fields above, which carry
        /// StringLength limits.
        /// </summary>
        public string IntegrationAukroConfiguration { get; set; } 
        #endregion


        #region Integration - CzechPost

        public string IntegrationCzechPostConfiguration { get; set; }

        #endregion


        #region Integration - SMS gateway

        public string IntegrationSmsGatewayApiKey { get; set; }

        public int? IntegrationSmsGatewayDevice { get; set; }

        public string IntegrationSmsGatewayPhoneNumber { get; set; }

        #endregion


        public string ProductFeedConfiguration { get; set; }

        /// <summary>
        /// Starts empty rather than null on a new instance.
        /// </summary>
        public string ProductDescriptionTemplate { get; set; } = string.Empty;

        public bool IsUTF8Enabled { get; set; }


        [ForeignKey(nameof(IntegrationAukroDefaultTemplateId))]
        public virtual IntegrationAukroTemplate IntegrationAukroDefaultTemplate { get; set; }


        public static bool GetFirstStartup(Context DB)
        {
            // Reads FirstStart from the first row.
            return DB.Setting.First().FirstStart;
        }


        /// <summary>
        /// SaveChanges commits every pending change tracked by this context, not only this flag, so
        /// any other edits in the same context are saved too.
        /// </summary>
        public static void SetFirstStartup(bool Value, Context DB)
        {
            DB.Setting.First().FirstStart = Value;
            DB.SaveChanges();
        }


        public static System.Drawing.Image GetOwnerLogoImage(Context context)
        {
            var setting = context.Setting.First();
            // Like the signature helper, returns null when no logo is stored.
            if (setting.OwnerLogo == null)
                return null;
            // The stream is left open because System.Drawing needs the source stream for the
            // image's whole lifetime; bytes that are not a valid image make FromStream throw
            // ArgumentException.
            var stream = new MemoryStream(setting.OwnerLogo);

            return System.Drawing.Image.FromStream(stream);
        }


        public static System.Drawing.Image GetOwnerLogoSignature(Context context)
        {
            var setting = context.Setting.First();


            // Same pattern as the logo: an image over an open MemoryStream, or null when nothing
            // is stored.
            if (setting.OwnerSignature != null)
            {
                var stream = new MemoryStream(setting.OwnerSignature);

                return System.Drawing.Image.FromStream(stream);
            }

            return null;
        }


        public static string GetAppDataPath()
        {
            // Appends a Ralvaro folder with a trailing backslash, so callers can add a file name
            // directly; the folder itself is not created here.
            return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Ralvaro\";
        }


        public static string GetAppDirectoryPath()
        {
            // Base directory the running application was loaded from.
            return AppDomain.CurrentDomain.BaseDirectory;
        }


        public static string GetProgramFilesPath()
        {
            // The Program Files folder as seen by the running process, which for a 32-bit process
            // on a 64-bit system is the x86 folder; a trailing backslash is appended.
            return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + @"\";
        }


        /// <summary>
        /// Keys are matched case-sensitively, unlike the entity GetAttribute methods that lowercase
        /// the name, and an unknown key gives null instead of being echoed. Each case queries the
        /// first Setting row separately.
        /// </summary>
        public static string GetAttribute(string Name, Context DB)
        {
            switch (Name)
            {
                case "owner_company":
                    return DB.Setting.First().OwnerCompany;

                case "owner_name":
                    return DB.Setting.First().OwnerName;

                case "owner_surname":
                    return DB.Setting.First().OwnerSurname;

                case "owner_street":
                    return DB.Setting.First().OwnerStreet;

                case "owner_city":
                    return DB.Setting.First().OwnerCity;

                case "owner_zip":
                    return DB.Setting.First().OwnerZip;

                case "owner_ico":
                    return DB.Setting.First().OwnerIco;

                case "owner_dic":
                    return DB.Setting.First().OwnerDic;

                case "owner_country":
                    // Null when the owner has no linked country.
                    return DB.Setting.First().OwnerCountry?.Name;

                case "owner_phone":
                    return DB.Setting.First().OwnerPhone;

                case "owner_email":
                    return DB.Setting.First().OwnerEmail;

                case "owner_www":
                    return DB.Setting.First().OwnerWww;

                default:
                    return null;
            }
        }

    }
}
