/*
 * Describes a connected shop: domain, credentials, type and version, free-form configuration,
 * switches for each import and export direction, and the category and product mappings stored for
 * it.
 */
using Ralvaro.Model;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_shop")]
    public class IntegrationShop
    {
        public IntegrationShop()
        {
            // Starts empty so a new shop can take mappings before it is saved.
            CategoryCollection = new HashSet<IntegrationShopCategory>();
            ProductCollection = new HashSet<IntegrationShopProduct>();
        }

        public int Id { get; set; }

        [StringLength(256)]
        public string Title { get; set; } = string.Empty;

        [StringLength(256)]
        public string Domain { get; set; } = string.Empty;

        [StringLength(1024)]
        public string Credentials { get; set; } = string.Empty;

        public IntegrationShopType Type { get; set; }

        public int Version { get; set; }

        public string Configuration { get; set; } = string.Empty;


        public bool CategoryImportEnabled { get; set; }

        public bool CategoryExportEnabled { get; set; }

        public bool ProductImportEnabled { get; set; }

        public bool ProductExportEnabled { get; set; }

        /// <summary>
        /// Sell import is the only switch that starts enabled; every other bool starts false.
        /// </summary>
        public bool SellImportEnabled { get; set; } = true;

        public bool SynchronizationEnabled { get; set; }

        public IntegrationShopSellExportType SellExportType { get; set; }


        /// <summary>
        /// Both collections join on ShopId, the first key column of their rows.
        /// </summary>
        [ForeignKey("ShopId")]
        public virtual HashSet<IntegrationShopCategory> CategoryCollection { get; set; }

        [ForeignKey("ShopId")]
        public virtual HashSet<IntegrationShopProduct> ProductCollection { get; set; }

        /// <summary>
        /// Unlike the other strings, this has no default, so it may be null.
        /// </summary>
        public string ProductDescriptionTemplate { get; set; }


        public bool StockImportEnabled { get; set; }
    }
}
