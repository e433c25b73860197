/*
 * A shipment row holding the recipient's address and contacts, prices, cash amount, carrier and
 * type, and links to the customer or servis records it came from. Load copies the address and
 * contacts from the entity named by entityType. The four servis variants also set Price through
 * GetPrice, which reads the first Setting row. For export, GetAttribute returns null and the other
 * members throw.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    [Table("parcel")]
    public class Parcel : IExportable, ILoadable
    {
        public int Id { get; set; }

        public ParcelStatusType IdStatus { get; set; }

        [StringLength(2)]
        public string CountryCode { get; set; }

        public decimal Price { get; set; }

        public decimal Postage { get; set; }

        [StringLength(100)]
        public string Company { get; set; } = string.Empty;

        [StringLength(50)]
        public string Name { get; set; } = string.Empty;

        [StringLength(50)]
        public string Surname { get; set; } = string.Empty;

        [StringLength(50)]
        public string Street { get; set; } = string.Empty;

        [StringLength(5)]
        public string Zip { get; set; } = string.Empty;

        [StringLength(50)]
        public string City { get; set; } = string.Empty;

        [StringLength(20)]
        public string Account { get; set; } = string.Empty;

        /// <summary>
        /// Stored in a fixed-width char column of four characters.
        /// </summary>
        [StringLength(4), Column(TypeName = "char")]
        public string Bank { get; set; } = string.Empty;

        [StringLength(20)]
        public string Variab { get; set; } = string.Empty;

        [StringLength(100), DataType(DataType.EmailAddress)]
        public string Email { get; set; } = string.Empty;

        [StringLength(50)]
        public string Phone { get; set; } = string.Empty;

        public string Configuration { get; set; } = string.Empty;

        public bool AllowCompose { get; set; }

        public decimal Cash { get; set; }

        [ForeignKey("CountryCode")]
        public virtual Country Country { get; set; }

        public int? IdCustomer { get; set; }

        public int? IdOrder { get; set; }

        public int? IdServisCustomer { get; set; }

        public int? IdServisDealer { get; set; }

        public int? IdServisCustomerBulk { get; set; }

        public int? IdServisDealerBulk { get; set; }

        public short? IdParcelCarrier { get; set; }

        public int? IdParcelType { get; set; }

        /// <summary>
        /// The blank line does not matter: the attribute still applies to Customer below.
        /// </summary>
        [ForeignKey("IdCustomer")]

        public virtual Customer Customer { get; set; }

        [ForeignKey("IdParcelCarrier")]
        public virtual ParcelCarrier ParcelCarrier { get; set; }

        [ForeignKey("IdParcelType")]
        public virtual ParcelType ParcelType { get; set; }

        public virtual Sell Sell { get; set; }

        public virtual CustomerServis ServisCustomer { get; set; }

        public virtual CustomerServisBulk ServisCustomerBulk { get; set; }

        public virtual DealerServis ServisDealer { get; set; }

        public virtual DealerServisBulk ServisDealerBulk { get; set; }

        public virtual IntegrationCzechPostParcel IntegrationCzechPostParcel { get; set; }

        public virtual IList<ParcelUnit> Units { get; set; }

        public Parcel()
        {
            Units = new List<ParcelUnit>();
        }


        /// <summary>
        /// Matching is exact and case-sensitive; an unknown type leaves the parcel unchanged. A
        /// casting `as` gives null for an entity of the wrong type, and the loader then throws on
        /// its first property read. The servis cases also need context to be the database Context;
        /// otherwise GetPrice gets null and throws.
        /// </summary>
        public void Load(string entityType, object entity, Ralvaro.Model.Context context)
        {
            switch (entityType)
            {
                case "customer":
                    LoadCustomer(entity as CustomerBase);
                    break;
                case "servis_customer":
                    LoadServisCustomer(entity as CustomerServis, context as Context);
                    break;
                case "servis_customer_bulk":
                    LoadServisCustomerBulk(entity as CustomerServisBulk, context as Context);
                    break;
                case "servis_dealer":
                    LoadServisDealer(entity as DealerServis, context as Context);
                    break;
                case "servis_dealer_bulk":
                    LoadServisDealerBulk(entity as DealerServisBulk, context as Context);
                    break;
            }
        }

        /// <summary>
        /// Uses the postal block when any of street, city or zip is non-empty, and otherwise the
        /// invoicing block. For example, an empty PostStreet with PostCity "Brno" still copies all
        /// postal fields, including the empty street and a possibly empty name. Price is left
        /// unchanged here.
        /// </summary>
        private void LoadCustomer(CustomerBase entity)
        {
            if (!string.IsNullOrEmpty(entity.PostStreet) || !string.IsNullOrEmpty(entity.PostCity) || !string.IsNullOrEmpty(entity.PostZip))
            {
                Company = entity.PostCompany;
                Name = entity.PostName;
                Surname = entity.PostSurname;
                Street = entity.PostStreet;
                Zip = entity.PostZip;
                City = entity.PostCity;
            }
            else
            {
                Company = entity.InvCompany;
                Name = entity.InvName;
                Surname = entity.InvSurname;
                Street = entity.InvStreet;
                Zip = entity.InvZip;
                City = entity.InvCity;
            }
            // A plain customer uses Phone1, while the servis loaders use Phone.
            Phone = entity.Phone1;
            Email = entity.Email;
        }
        /// <summary>
        /// The address rule is the same as in LoadCustomer, and the price is then derived from the
        /// record's ProductOutPrice.
        /// </summary>
        private void LoadServisCustomer(CustomerServis entity, Context context)
        {
            if (!string.IsNullOrEmpty(entity.PostStreet) || !string.IsNullOrEmpty(entity.PostCity) ||
                !string.IsNullOrEmpty(entity.PostZip))
            {
                Company = entity.PostCompany;
                Name = entity.PostName;
                Surname = entity.PostSurname;
                Street = entity.PostStreet;
                Zip = entity.PostZip;
                City = entity.PostCity;
            }
            else
            {
                Company = entity.InvCompany;
                Name = entity.InvName;
                Surname = entity.InvSurname;
                Street = entity.InvStreet;
                Zip = entity.InvZip;
                City = entity.InvCity;
            }
            Email = entity.Email;
            Phone = entity.Phone;
            Price = GetPrice(entity.ProductOutPrice, context);
        }
        /// <summary>
        /// Same steps as LoadServisCustomer, for the bulk record.
        /// </summary>
        private void LoadServisCustomerBulk(CustomerServisBulk entity, Context context)
        {
            if (!string.IsNullOrEmpty(entity.PostStreet) || !string.IsNullOrEmpty(entity.PostCity) ||
                !string.IsNullOrEmpty(entity.PostZip))
            {
                Company = entity.PostCompany;
                Name = entity.PostName;
                Surname = entity.PostSurname;
                Street = entity.PostStreet;
                Zip = entity.PostZip;
                City = entity.PostCity;
            }
            else
            {
                Company = entity.InvCompany;
                Name = entity.InvName;
                Surname = entity.InvSurname;
                Street = entity.InvStreet;
                Zip = entity.InvZip;
                City = entity.InvCity;
            }
            Email = entity.Email;
            Phone = entity.Phone;
            Price = GetPrice(entity.ProductOutPrice, context);
        }
        /// <summary>
        /// Same steps as LoadServisCustomer, for a dealer record.
        /// </summary>
        private void LoadServisDealer(DealerServis entity, Context context)
        {
            if (!string.IsNullOrEmpty(entity.PostStreet) || !string.IsNullOrEmpty(entity.PostCity) ||
                !string.IsNullOrEmpty(entity.PostZip))
            {
                Company = entity.PostCompany;
                Name = entity.PostName;
                Surname = entity.PostSurname;
                Street = entity.PostStreet;
                Zip = entity.PostZip;
                City = entity.PostCity;
            }
            else
            {
                Company = entity.InvCompany;
                Name = entity.InvName;
                Surname = entity.InvSurname;
                Street = entity.InvStreet;
                Zip = entity.InvZip;
                City = entity.InvCity;
            }
            Email = entity.Email;
            Phone = entity.Phone;
            Price = GetPrice(entity.ProductOutPrice, context);
        }
        /// <summary>
        /// Same steps as LoadServisCustomer, for a bulk dealer record.
        /// </summary>
        private void LoadServisDealerBulk(DealerServisBulk entity, Context context)
        {
            if (!string.IsNullOrEmpty(entity.PostStreet) || !string.IsNullOrEmpty(entity.PostCity) ||
                !string.IsNullOrEmpty(entity.PostZip))
            {
                Company = entity.PostCompany;
                Name = entity.PostName;
                Surname = entity.PostSurname;
                Street = entity.PostStreet;
                Zip = entity.PostZip;
                City = entity.PostCity;
            }
            else
            {
                Company = entity.InvCompany;
                Name = entity.InvName;
                Surname = entity.InvSurname;
                Street = entity.InvStreet;
                Zip = entity.InvZip;
                City = entity.InvCity;
            }
            Email = entity.Email;
            Phone = entity.Phone;
            Price = GetPrice(entity.ProductOutPrice, context);
        }

        /// <summary>
        /// Reads the first Setting row, and First throws when the table is empty. Order passes
        /// the value through, rounded up to the next thousand when ParcelPriceRound is set.
        /// Fixed ignores the value, and any other source gives 0.
        /// </summary>
        public decimal GetPrice(decimal value, Context context)
        {
            Setting setting = context.Setting.First();

            switch (setting.ParcelPriceSource)
            {
                case Setting.ParcelPriceSourceType.Order:
                    return setting.ParcelPriceRound ? RoundUp(value) : value;
                case Setting.ParcelPriceSourceType.Fixed:
                    return setting.ParcelPriceValue;
            }

            // Reached when ParcelPriceSource is neither Order nor Fixed.
            return 0;
        }

        /// <summary>
        /// Convert.ToInt32 first rounds to the nearest integer, half to even, and throws
        /// OverflowException outside the int range. For example, 2450.6 becomes 2451, exceed is
        /// 451, the floor gives 2000, and the result is 3000. A value of 3000.4 becomes 3000 with
        /// exceed 0 and stays 3000. A value of -1500 gives exceed -500 and floor -2000, then rises
        /// to -1000.
        /// </summary>
        private decimal RoundUp(decimal result)
        {
            int exceed = Convert.ToInt32(result) % 1000;
            result = Math.Floor(Convert.ToInt32(result) / 1000m) * 1000;

            if (exceed != 0)
                result += 1000;

            return result;
        }
        /// <summary>
        /// Returns null for every name, so templates asking for parcel attributes get no text
        /// rather than an exception.
        /// </summary>
        public string GetAttribute(string Name)
        {
            return null;
        }

        /// <summary>
        /// The remaining export members throw for any name.
        /// </summary>
        public object GetRelatedObject(string Name)
        {
            throw new NotSupportedException();
        }

        public List<IExportable> GetRelatedObjects(string name, Model.Context context)
        {
            throw new NotSupportedException();
        }

        public object GetValue(string Name)
        {
            throw new NotSupportedException();
        }
    }
}
