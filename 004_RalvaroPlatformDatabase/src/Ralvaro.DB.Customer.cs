/*
 * Maps a customer row: invoice and postal country codes, links to parcels, sales and marketplace
 * and shop customer records, and a Load step that fills a customer from a sale. Load copies the
 * sale's invoice and postal address, contact and company fields. It also looks up both countries
 * again in the context, so the customer points to Country rows the context knows about.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("customer")]
    public class Customer : CustomerBase, IExportable, ILoadable
    {


        /// <summary>
        /// Holds a two-character code, the same length as Country.Code, used as the foreign key for
        /// InvCountry.
        /// </summary>
        [StringLength(2)]
        public string InvCountryCode { get; set; }

        [StringLength(2)]
        public string PostCountryCode { get; set; }

        #region ### Relations ###

        [ForeignKey("InvCountryCode")]
        public virtual Country InvCountry { get; set; }

        [ForeignKey("PostCountryCode")]
        public virtual Country PostCountry { get; set; }

        /// <summary>
        /// The constructor fills all four relation collections, so a new Customer can have items
        /// added before it is saved.
        /// </summary>
        public virtual HashSet<Parcel> ParcelCollection { get; set; }
        /// <summary>
        /// A BindingList, unlike the other collections, raises change notifications, so data-bound
        /// views see sales being added or removed.
        /// </summary>
        public virtual BindingList<Sell> SellCollection { get; set; }
        public virtual HashSet<IntegrationAukroCustomer> IntegrationAukroCustomerCollection { get; set; }
        public virtual HashSet<IntegrationShopCustomer> IntegrationShopCustomerCollection { get; set; }

        #endregion

        public Customer()
        {
            ParcelCollection = new HashSet<Parcel>();
            SellCollection = new BindingList<Sell>();
            IntegrationAukroCustomerCollection = new HashSet<IntegrationAukroCustomer>();
            IntegrationShopCustomerCollection = new HashSet<IntegrationShopCustomer>();
        }

        #region ### Implementation ###

        /// <summary>
        /// Only the "sell" entity type is handled; any other type string leaves the customer as it
        /// was. Entity must be a Sell, and DB must be castable to the Context that exposes the
        /// Country set, or the casts throw.
        /// </summary>
        public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
        {
            if (EntityType == "sell")
            {
                InvCompany = ((Sell)Entity).InvCompany;
                InvName = ((Sell)Entity).InvName;
                InvSurname = ((Sell)Entity).InvSurname;
                InvStreet = ((Sell)Entity).InvStreet;
                InvCity = ((Sell)Entity).InvCity;
                InvZip = ((Sell)Entity).InvZip;
                // Find takes the code from the sale's InvCountry. That navigation must be
                // non-null, or reading Code throws before the lookup. Find returns the tracked or
                // stored Country with that key, or null if none exists.
                InvCountry = ((Context)DB).Country.Find(((Sell)Entity).InvCountry.Code);

                PostCompany = ((Sell)Entity).PostCompany;
                PostName = ((Sell)Entity).PostName;
                PostSurname = ((Sell)Entity).PostSurname;
                PostStreet = ((Sell)Entity).PostStreet;
                PostCity = ((Sell)Entity).PostCity;
                PostZip = ((Sell)Entity).PostZip;
                PostCountry = ((Context)DB).Country.Find(((Sell)Entity).PostCountry.Code);

                Email = ((Sell)Entity).Email;
                // The sale has a single Phone value, and it goes into Phone1.
                Phone1 = ((Sell)Entity).Phone;

                Ico = ((Sell)Entity).Ico;
                Dic = ((Sell)Entity).Dic;
            }
        }

        public string GetAttribute(string Name)
        {
            return null;
        }

        public object GetRelatedObject(string Name)
        {
            throw new NotImplementedException();
        }

        public List<IExportable> GetRelatedObjects(string Name, Ralvaro.Model.Context DB)
        {
            throw new NotImplementedException();
        }

        public object GetValue(string Name)
        {
            throw new NotImplementedException();
        }

        #endregion
    }
}
