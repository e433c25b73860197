-- Tables of the program's database (MariaDB, utf8mb4), drafted from the EF model of 004 and reviewed.
-- The v_* and view_* names the model maps are views and come in a later file; `payment` and
-- `sell_item` are the tables behind the insertable views v_entity_payment and v_entity_sell_item.
-- Foreign keys to the views are left out. `version` is outside the EF model: the schema version
-- that Ralvaro.Database.Version.Reader reads (highest Major, Minor) at start-up.
SET FOREIGN_KEY_CHECKS=0;
CREATE TABLE `assembly` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(255) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `assembly_product` (
  `IdAssembly` INT NOT NULL,
  `IdProduct` INT NOT NULL,
  `Quantity` DECIMAL(18,2) NOT NULL,
  PRIMARY KEY (`IdAssembly`, `IdProduct`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `bank_account` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Name` VARCHAR(50) NULL,
  `Account` VARCHAR(20) NULL,
  `Bank` CHAR(4) NULL,
  `IBAN` VARCHAR(34) NULL,
  `FioToken` VARCHAR(100) NULL,
  `ImportSchema` INT NOT NULL,
  `Balance` DECIMAL(18,2) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `bank_payment` (
  `Id` INT NOT NULL,
  `Variab` VARCHAR(20) NULL,
  `Message` VARCHAR(255) NULL,
  `FromName` VARCHAR(128) NULL,
  `FromAccount` VARCHAR(32) NULL,
  `FromBank` CHAR(4) NULL,
  `IdAccount` SMALLINT NULL,
  `Code` VARCHAR(128) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `buy` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdStatus` TINYINT UNSIGNED NOT NULL,
  `Company` VARCHAR(100) NULL,
  `Name` VARCHAR(50) NULL,
  `Surname` VARCHAR(50) NULL,
  `Street` VARCHAR(50) NULL,
  `City` VARCHAR(50) NULL,
  `Zip` VARCHAR(5) NULL,
  `Ico` VARCHAR(20) NULL,
  `Dic` VARCHAR(20) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(50) NULL,
  `CountryCode` VARCHAR(2) NULL,
  `IdSeller` INT NULL,
  `DateCreated` DATE NOT NULL,
  `Note` TEXT NULL,
  `Identifier` VARCHAR(50) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `buy_item` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdBuy` INT NULL,
  `IdProduct` INT NULL,
  `Title` VARCHAR(255) NULL,
  `Model` VARCHAR(100) NULL,
  `Code` VARCHAR(50) NULL,
  `Quantity` INT NOT NULL,
  `Date` DATE NOT NULL,
  `Price` DECIMAL(18,2) NOT NULL,
  `Sequence` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `buy_item_unit` (
  `BuyItemId` INT NOT NULL,
  `ProductUnitId` INT NOT NULL,
  PRIMARY KEY (`BuyItemId`, `ProductUnitId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `buy_status` (
  `Id` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(20) NULL,
  `Sequence` TINYINT UNSIGNED NOT NULL,
  `Stock` INT NOT NULL,
  `Final` TINYINT(1) NOT NULL,
  `Color` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `cache_integration_aukro_offer` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `CategoryId` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `cache_product_action` (
  `ActionRuleId` INT NOT NULL,
  `ProductId` INT NOT NULL,
  PRIMARY KEY (`ActionRuleId`, `ProductId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `cache_sell_action` (
  `ActionRuleId` INT NOT NULL,
  `SellId` INT NOT NULL,
  PRIMARY KEY (`ActionRuleId`, `SellId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `cash_payment` (
  `Id` INT NOT NULL,
  `Company` VARCHAR(100) NULL,
  `Name` VARCHAR(50) NULL,
  `Surname` VARCHAR(50) NULL,
  `Street` VARCHAR(50) NULL,
  `City` VARCHAR(50) NULL,
  `Zip` VARCHAR(5) NULL,
  `Ico` VARCHAR(11) NULL,
  `Dic` VARCHAR(20) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  `CountryCode` VARCHAR(2) NULL,
  `IdCustomer` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `category` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Title` LONGTEXT NULL,
  `IdParent` INT NULL,
  `IntegrationAukroCategoryId` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `currency` (
  `Code` VARCHAR(3) NOT NULL,
  PRIMARY KEY (`Code`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `customer` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `InvCompany` VARCHAR(100) NULL,
  `InvName` VARCHAR(50) NULL,
  `InvSurname` VARCHAR(50) NULL,
  `InvStreet` VARCHAR(50) NULL,
  `InvCity` VARCHAR(50) NULL,
  `InvZip` VARCHAR(5) NULL,
  `PostCompany` VARCHAR(100) NULL,
  `PostName` VARCHAR(50) NULL,
  `PostSurname` VARCHAR(50) NULL,
  `PostStreet` VARCHAR(50) NULL,
  `PostCity` VARCHAR(50) NULL,
  `PostZip` VARCHAR(5) NULL,
  `Email` VARCHAR(100) NULL,
  `Phone1` VARCHAR(20) NULL,
  `Phone2` VARCHAR(20) NULL,
  `Ico` VARCHAR(20) NULL,
  `Dic` VARCHAR(20) NULL,
  `Score` INT NOT NULL,
  `Seller` TINYINT(1) NOT NULL,
  `SellerDeliveryTimeRange` LONGTEXT NULL,
  `InvCountryCode` VARCHAR(2) NULL,
  `PostCountryCode` VARCHAR(2) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `delivery_and_payment_type` (
  `DeliveryTypeId` SMALLINT NOT NULL,
  `PaymentTypeId` SMALLINT NOT NULL,
  `IntegrationAukroShipmentId` INT NOT NULL,
  PRIMARY KEY (`DeliveryTypeId`, `PaymentTypeId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `delivery_type` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Name` VARCHAR(64) NULL,
  `ParcelCarrierId` SMALLINT NULL,
  `ParcelTypeId` INT NULL,
  `Cost` INT NOT NULL,
  `Enabled` TINYINT(1) NOT NULL,
  `Sequence` INT NOT NULL,
  `IntegrationAukroDefault` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `delivery_type_weight` (
  `DeliveryTypeId` SMALLINT NOT NULL,
  `MaximumWeight` INT NOT NULL,
  `Cost` INT NOT NULL,
  PRIMARY KEY (`DeliveryTypeId`, `MaximumWeight`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `document_template` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Scope` LONGTEXT NULL,
  `Title` LONGTEXT NULL,
  `OutputTitle` LONGTEXT NULL,
  `Content` LONGTEXT NULL,
  `Collated` TINYINT(1) NOT NULL,
  `Sequence` INT NOT NULL,
  `Copies` SMALLINT NOT NULL,
  `Version` SMALLINT NOT NULL,
  `BackgroundImage` LONGBLOB NULL,
  `IsCollection` TINYINT(1) NOT NULL,
  `InvoiceType` INT NULL,
  `HasDateRange` TINYINT(1) NOT NULL,
  `Enabled` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `image` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Value` LONGBLOB NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `image_miniature` (
  `ImageId` INT NOT NULL,
  `Value` LONGBLOB NULL,
  PRIMARY KEY (`ImageId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_account` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Login` VARCHAR(128) NULL,
  `Pass` VARCHAR(128) NULL,
  `Feedback` VARCHAR(256) NULL,
  `LastFeedback` BIGINT NOT NULL,
  `LastEventId` BIGINT NOT NULL,
  `LastDealEventId` BIGINT NOT NULL,
  `ListingEnabled` TINYINT(1) NOT NULL,
  `CategoryImportEnabled` TINYINT(1) NOT NULL,
  `ProductImportEnabled` TINYINT(1) NOT NULL,
  `StockImportEnabled` TINYINT(1) NOT NULL,
  `SellImportEnabled` TINYINT(1) NOT NULL,
  `BankAccountNumber` LONGTEXT NULL,
  `ListingRestrictionCategoryId` INT NULL,
  `ListingCategoryRestrictionType` LONGTEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_category_setting` (
  `Id` INT NOT NULL,
  `CategoryId` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_customer` (
  `Id` BIGINT NOT NULL,
  `IdCustomer` INT NULL,
  `Username` VARCHAR(50) NULL,
  `Hash` VARCHAR(32) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_deal` (
  `Id` BIGINT NOT NULL,
  `IntegrationAukroOrderId` INT NULL,
  `IntegrationAukroCustomerId` BIGINT NULL,
  `IntegrationAukroItemId` BIGINT NOT NULL,
  `SellItemId` INT NULL,
  `Quantity` INT NOT NULL,
  `Date` DATETIME NOT NULL,
  `FeedbackAdded` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_item` (
  `Id` BIGINT NOT NULL,
  `IdAccount` SMALLINT NULL,
  `CategoryId` INT NULL,
  `OfferId` INT NULL,
  `ProductId` INT NULL,
  `DateStart` DATETIME NULL,
  `DateEnd` DATETIME NULL,
  `Title` VARCHAR(255) NULL,
  `Price` DECIMAL(18,2) NOT NULL,
  `Quantity` INT NOT NULL,
  `BankPaymentEnabled` TINYINT(1) NOT NULL,
  `PropagationBold` TINYINT(1) NOT NULL,
  `PropagationHighlight` TINYINT(1) NOT NULL,
  `PropagationPrior` TINYINT(1) NOT NULL,
  `BidCount` INT NULL,
  `BankAccountNumber` LONGTEXT NULL,
  `CancelRequested` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_item_description` (
  `IdItem` BIGINT NOT NULL,
  `Description` LONGTEXT NULL,
  PRIMARY KEY (`IdItem`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_item_image` (
  `IntegrationAukroItemId` BIGINT NOT NULL,
  `Sequence` SMALLINT NOT NULL,
  `ImageId` INT NULL,
  `Url` LONGTEXT NULL,
  PRIMARY KEY (`IntegrationAukroItemId`, `Sequence`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_item_parameter` (
  `ItemId` BIGINT NOT NULL,
  `CategoryParameterId` INT NOT NULL,
  `Value` LONGTEXT NULL,
  PRIMARY KEY (`ItemId`, `CategoryParameterId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_item_parameter_option` (
  `ItemId` BIGINT NOT NULL,
  `CategoryParameterId` INT NOT NULL,
  `ParameterId` INT NOT NULL,
  `ParameterOptionId` INT NOT NULL,
  PRIMARY KEY (`ItemId`, `CategoryParameterId`, `ParameterOptionId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_item_shipment` (
  `ItemId` BIGINT NOT NULL,
  `ShipmentId` INT NOT NULL,
  `FirstPrice` INT NOT NULL,
  `NextPrice` INT NOT NULL,
  `ItemsInPackage` INT NOT NULL,
  PRIMARY KEY (`ItemId`, `ShipmentId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_offer` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(255) NULL,
  `Description` LONGTEXT NULL,
  `Date` DATETIME NULL,
  `PriceStart` DECIMAL(18,2) NULL,
  `PriceBuyNow` DECIMAL(18,2) NULL,
  `FirstBankAccountNumber` VARCHAR(64) NULL,
  `SecondBankAccountNumber` VARCHAR(64) NULL,
  `ShipmentDescription` LONGTEXT NULL,
  `Length` TINYINT UNSIGNED NOT NULL,
  `Unit` TINYINT UNSIGNED NOT NULL,
  `Form` INT NOT NULL,
  `PropagationBold` TINYINT(1) NULL,
  `PropagationHighlight` TINYINT(1) NULL,
  `PropagationPrior` TINYINT(1) NULL,
  `DeliveryWhoPays` TINYINT(1) NOT NULL,
  `DeliveryAbroad` TINYINT(1) NOT NULL,
  `PaymentPre` TINYINT(1) NOT NULL,
  `ListingType` INT NOT NULL,
  `IterationType` INT NOT NULL,
  `CategoryId` INT NULL,
  `HasDynamicCategory` TINYINT(1) NOT NULL,
  `IdProduct` INT NOT NULL,
  `IdShipmentTemplate` INT NULL,
  `Quantity` INT NULL,
  `AccountId` SMALLINT NOT NULL,
  `TemplateId` SMALLINT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_offer_image` (
  `IntegrationAukroOfferId` INT NOT NULL,
  `ImageId` INT NOT NULL,
  `Sequence` SMALLINT NOT NULL,
  PRIMARY KEY (`IntegrationAukroOfferId`, `ImageId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_offer_parameter` (
  `OfferId` INT NOT NULL,
  `CategoryParameterId` INT NOT NULL,
  `Value` LONGTEXT NULL,
  PRIMARY KEY (`OfferId`, `CategoryParameterId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_offer_parameter_option` (
  `OfferId` INT NOT NULL,
  `CategoryParameterId` INT NOT NULL,
  `ParameterId` INT NOT NULL,
  `ParameterOptionId` INT NOT NULL,
  PRIMARY KEY (`OfferId`, `CategoryParameterId`, `ParameterId`, `ParameterOptionId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_offer_shipment` (
  `IdOffer` INT NOT NULL,
  `ShipmentId` INT NOT NULL,
  `PriceFirst` DECIMAL(18,2) NOT NULL,
  `PriceNext` DECIMAL(18,2) NOT NULL,
  `ItemsInPackage` INT NOT NULL,
  PRIMARY KEY (`IdOffer`, `ShipmentId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_order` (
  `Id` INT NOT NULL,
  `Value` DECIMAL(18,2) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_parameter_setting` (
  `Id` INT NOT NULL,
  `DefaultOptionId` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_payment` (
  `Id` INT NOT NULL,
  `IdAccount` SMALLINT NULL,
  `IdAukroCustomer` BIGINT NULL,
  `IntegrationAukroOrderId` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_setting` (
  `Id` TINYINT(1) NOT NULL,
  `IdOrderStatusNewItem` SMALLINT NULL,
  `OrderVariab` TINYINT UNSIGNED NOT NULL,
  `ProductOrderTitle` TINYINT UNSIGNED NOT NULL,
  `FeedbackType` INT NOT NULL,
  `FeedbackText` VARCHAR(256) NULL,
  `DefaultCountryId` INT NOT NULL,
  `ExportCity` VARCHAR(100) NULL,
  `ExportZip` VARCHAR(20) NULL,
  `ExportIdRegion` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_shipment_delivery_type` (
  `ShipmentId` INT NOT NULL,
  `DeliveryTypeId` SMALLINT NOT NULL,
  PRIMARY KEY (`ShipmentId`, `DeliveryTypeId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_shipment_setting` (
  `Id` INT NOT NULL,
  `SellStatusId` SMALLINT NULL,
  `PaymentTypeId` SMALLINT NULL,
  `FirstPrice` INT NULL,
  `NextPrice` INT NULL,
  `ItemsInPackage` INT NULL,
  `AdditionalCost` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_shipment_template` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(50) NULL,
  `DeliveryWhoPays` TINYINT(1) NOT NULL,
  `DeliveryAbroad` TINYINT(1) NOT NULL,
  `PaymentPre` TINYINT(1) NOT NULL,
  `Sequence` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_shipment_template_shipment` (
  `IdTemplate` INT NOT NULL,
  `ShipmentId` INT NOT NULL,
  `PriceFirst` DECIMAL(18,2) NOT NULL,
  `PriceNext` DECIMAL(18,2) NOT NULL,
  `ItemsInPackage` INT NOT NULL,
  PRIMARY KEY (`IdTemplate`, `ShipmentId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_aukro_template` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(100) NULL,
  `Content` TEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_czechpost_parcel` (
  `Id` INT NOT NULL,
  `TransactionId` LONGBLOB NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_czechpost_transaction` (
  `Id` VARBINARY(255) NOT NULL,
  `Date` DATETIME NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(256) NULL,
  `Domain` VARCHAR(256) NULL,
  `Credentials` VARCHAR(1024) NULL,
  `Type` INT NOT NULL,
  `Version` INT NOT NULL,
  `Configuration` LONGTEXT NULL,
  `CategoryImportEnabled` TINYINT(1) NOT NULL,
  `CategoryExportEnabled` TINYINT(1) NOT NULL,
  `ProductImportEnabled` TINYINT(1) NOT NULL,
  `ProductExportEnabled` TINYINT(1) NOT NULL,
  `SellImportEnabled` TINYINT(1) NOT NULL,
  `SynchronizationEnabled` TINYINT(1) NOT NULL,
  `SellExportType` INT NOT NULL,
  `ProductDescriptionTemplate` LONGTEXT NULL,
  `StockImportEnabled` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop_category` (
  `ShopId` INT NOT NULL,
  `Id` INT NOT NULL,
  `CategoryId` INT NULL,
  PRIMARY KEY (`ShopId`, `Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop_customer` (
  `ShopId` INT NOT NULL,
  `Id` INT NOT NULL,
  `CustomerId` INT NOT NULL,
  PRIMARY KEY (`ShopId`, `Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop_image` (
  `ShopId` INT NOT NULL,
  `Id` INT NOT NULL,
  `ShopProductId` VARCHAR(128) NOT NULL,
  `ImageId` INT NOT NULL,
  PRIMARY KEY (`ShopId`, `Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop_order` (
  `ShopId` INT NOT NULL,
  `Id` INT NOT NULL,
  `SellId` INT NULL,
  PRIMARY KEY (`ShopId`, `Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop_product` (
  `ShopId` INT NOT NULL,
  `Id` VARCHAR(128) NOT NULL,
  `AssemblyId` INT NULL,
  `ProductId` INT NOT NULL,
  `Title` VARCHAR(256) NULL,
  `Content` LONGTEXT NULL,
  `Quantity` INT NOT NULL,
  `Enabled` TINYINT(1) NOT NULL,
  PRIMARY KEY (`ShopId`, `Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_shop_product_configuration` (
  `ShopId` INT NOT NULL,
  `Id` INT NOT NULL,
  `IntegrationShopProductId` VARCHAR(128) NOT NULL,
  `ProductId` INT NULL,
  `Quantity` INT NOT NULL,
  PRIMARY KEY (`ShopId`, `Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_xml` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(255) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_xml_customer` (
  `Id` VARCHAR(50) NOT NULL,
  `IdAccount` SMALLINT NOT NULL,
  `IdCustomer` INT NULL,
  `Hash` VARCHAR(32) NULL,
  PRIMARY KEY (`Id`, `IdAccount`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `integration_xml_order` (
  `Id` VARCHAR(50) NOT NULL,
  `IdAccount` SMALLINT NOT NULL,
  `IdOrder` INT NULL,
  PRIMARY KEY (`Id`, `IdAccount`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `invoice` (
  `Id` INT NOT NULL,
  `IdPrefix` VARCHAR(8) NOT NULL,
  `CountryCode` VARCHAR(2) NULL,
  `IdCustomer` INT NULL,
  `IdOrder` INT NULL,
  `SourceId` INT NULL,
  `SourceIdPrefix` VARCHAR(8) NULL,
  `DateCreated` DATETIME NOT NULL,
  `DateTaxed` DATETIME NOT NULL,
  `DateDue` DATETIME NOT NULL,
  `CurrencyCode` VARCHAR(3) NULL,
  `Note` TEXT NULL,
  `Company` VARCHAR(100) NULL,
  `Name` VARCHAR(50) NULL,
  `Surname` VARCHAR(50) NULL,
  `Street` VARCHAR(50) NULL,
  `City` VARCHAR(50) NULL,
  `Zip` VARCHAR(5) NULL,
  `Ico` VARCHAR(11) NULL,
  `Dic` VARCHAR(20) NULL,
  `Guid` LONGBLOB NULL,
  `TaxedPaymentId` INT NULL,
  PRIMARY KEY (`Id`, `IdPrefix`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `invoice_item` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdInvoice` INT NOT NULL,
  `IdInvoicePrefix` VARCHAR(8) NULL,
  `IdSellItem` INT NULL,
  `Title` VARCHAR(255) NULL,
  `Price` DECIMAL(18,2) NOT NULL,
  `Quantity` SMALLINT NOT NULL,
  `Sequence` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `invoice_item_vat` (
  `Id` INT NOT NULL,
  `Rate` TINYINT UNSIGNED NOT NULL,
  `Base` DECIMAL(18,2) NOT NULL,
  `Vat` DECIMAL(18,2) NOT NULL,
  `IsIncluded` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `invoice_prefix` (
  `Id` VARCHAR(8) NOT NULL,
  `Type` INT NOT NULL,
  `Enabled` TINYINT(1) NOT NULL,
  `Length` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `language` (
  `Id` INT NOT NULL,
  `Visible` TINYINT(1) NOT NULL,
  `Title` VARCHAR(32) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `log` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Type` INT NOT NULL,
  `Content` TEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `mail` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `SellId` INT NULL,
  `Recipient` VARCHAR(128) NULL,
  `Subject` VARCHAR(256) NULL,
  `Body` LONGTEXT NULL,
  `IsHtml` TINYINT(1) NOT NULL,
  `Date` DATETIME NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `mail_attachment` (
  `MailId` INT NOT NULL,
  `Name` VARCHAR(255) NOT NULL,
  PRIMARY KEY (`MailId`, `Name`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `notification` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Date` DATETIME NOT NULL,
  `Type` VARCHAR(50) NULL,
  `Message` TEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `parcel` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdStatus` INT NOT NULL,
  `CountryCode` VARCHAR(2) NULL,
  `Price` DECIMAL(18,2) NOT NULL,
  `Postage` DECIMAL(18,2) NOT NULL,
  `Company` VARCHAR(100) NULL,
  `Name` VARCHAR(50) NULL,
  `Surname` VARCHAR(50) NULL,
  `Street` VARCHAR(50) NULL,
  `Zip` VARCHAR(5) NULL,
  `City` VARCHAR(50) NULL,
  `Account` VARCHAR(20) NULL,
  `Bank` CHAR(4) NULL,
  `Variab` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  `Phone` VARCHAR(50) NULL,
  `Configuration` LONGTEXT NULL,
  `AllowCompose` TINYINT(1) NOT NULL,
  `Cash` DECIMAL(18,2) NOT NULL,
  `IdCustomer` INT NULL,
  `IdOrder` INT NULL,
  `IdServisCustomer` INT NULL,
  `IdServisDealer` INT NULL,
  `IdServisCustomerBulk` INT NULL,
  `IdServisDealerBulk` INT NULL,
  `IdParcelCarrier` SMALLINT NULL,
  `IdParcelType` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `parcel_carrier` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(32) NULL,
  `TitleAbbreviation` VARCHAR(4) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `parcel_type` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Title` VARCHAR(32) NULL,
  `IdCarrier` SMALLINT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `parcel_unit` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdParcel` INT NOT NULL,
  `IdProductParcel` INT NULL,
  `Code` VARCHAR(50) NULL,
  `Weight` DECIMAL(18,2) NOT NULL,
  `WeightUnit` INT NOT NULL,
  `SizeWidth` DECIMAL(18,2) NOT NULL,
  `SizeHeight` DECIMAL(18,2) NOT NULL,
  `SizeDepth` DECIMAL(18,2) NOT NULL,
  `SizeUnit` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `payment_type` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(10) NULL,
  `Sequence` TINYINT UNSIGNED NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Code` VARCHAR(255) NULL,
  `EAN` VARCHAR(50) NULL,
  `AllowCompose` TINYINT(1) NULL,
  `AllowUnit` TINYINT(1) NULL,
  `QuantityOptimal` INT NULL,
  `SKU` VARCHAR(50) NULL,
  `Deposit` DECIMAL(18,2) NULL,
  `DepositRequired` TINYINT(1) NULL,
  `Vat` TINYINT UNSIGNED NULL,
  `Place` VARCHAR(50) NULL,
  `Note` TEXT NULL,
  `Description` TEXT NULL,
  `ShortDescription` TEXT NULL,
  `Date` DATE NULL,
  `ProductAvailabilityId` TINYINT UNSIGNED NULL,
  `ParentProductId` INT NULL,
  `Enabled` TINYINT(1) NULL,
  `ExportEnabled` TINYINT(1) NULL,
  `IntegrationAukroOfferPropagationBold` TINYINT(1) NULL,
  `IntegrationAukroOfferPropagationHighlight` TINYINT(1) NULL,
  `IntegrationAukroOfferPropagationPrior` TINYINT(1) NULL,
  `IntegrationAukroOfferShipmentTemplateId` INT NULL,
  `Weight` DECIMAL(18,2) NULL,
  `WeightUnit` INT NULL,
  `UUID` CHAR(36) NULL,
  `IntegrationAukroConfiguration` LONGTEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_action` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Automatic` TINYINT(1) NOT NULL,
  `CreateIntegrationShopProductByShopId` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_availability` (
  `Id` TINYINT UNSIGNED NOT NULL,
  `Title` LONGTEXT NULL,
  `MinimalDaysCount` TINYINT UNSIGNED NOT NULL,
  `MaximalDaysCount` TINYINT UNSIGNED NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_category` (
  `ProductId` INT NOT NULL,
  `CategoryId` INT NOT NULL,
  PRIMARY KEY (`ProductId`, `CategoryId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_delivery_and_payment_type` (
  `ProductId` INT NOT NULL,
  `DeliveryTypeId` SMALLINT NOT NULL,
  `PaymentTypeId` SMALLINT NOT NULL,
  `Cost` INT NULL,
  `IntegrationAukroShipmentNextPrice` INT NULL,
  `IntegrationAukroShipmentItemsInPackage` INT NULL,
  PRIMARY KEY (`ProductId`, `DeliveryTypeId`, `PaymentTypeId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_delivery_type` (
  `ProductId` INT NOT NULL,
  `DeliveryTypeId` SMALLINT NOT NULL,
  PRIMARY KEY (`ProductId`, `DeliveryTypeId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_image` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `ProductId` INT NULL,
  `Name` LONGTEXT NULL,
  `Url` LONGTEXT NULL,
  `Sequence` INT NOT NULL,
  `ImageId` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_parameter` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `ProductId` INT NULL,
  `CategoryId` INT NULL,
  `IntegrationAukroParameterId` INT NULL,
  `Name` VARCHAR(255) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_parameter_option` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(255) NULL,
  `IntegrationAukroParameterOption_ParameterId` INT NULL,
  `IntegrationAukroParameterOption_Id` INT NULL,
  `ProductParameter_Id` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_parameter_value` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `ParameterId` INT NOT NULL,
  `ProductId` INT NULL,
  `OptionId` INT NULL,
  `Value` VARCHAR(255) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_parcel` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProduct` INT NOT NULL,
  `Title` VARCHAR(50) NULL,
  `Weight` DECIMAL(18,2) NOT NULL,
  `WeightUnit` INT NOT NULL,
  `SizeWidth` DECIMAL(18,2) NOT NULL,
  `SizeHeight` DECIMAL(18,2) NOT NULL,
  `SizeDepth` DECIMAL(18,2) NOT NULL,
  `SizeUnit` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_price` (
  `IdProduct` INT NOT NULL,
  `IdCurrency` VARCHAR(3) NOT NULL,
  `Value` DECIMAL(18,2) NOT NULL,
  PRIMARY KEY (`IdProduct`, `IdCurrency`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_serial_compose` (
  `IdProduct` INT NOT NULL,
  `IdUnit` INT NOT NULL,
  `Title` LONGTEXT NULL,
  `Quantity` INT NOT NULL,
  PRIMARY KEY (`IdProduct`, `IdUnit`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_serial_usage` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdServisCustomerItemIn` INT NULL,
  `IdServisCustomerItemOut` INT NULL,
  `IdServisDealerItemIn` INT NULL,
  `IdServisDealerItemOut` INT NULL,
  `Grade` TINYINT UNSIGNED NOT NULL,
  `Package` VARCHAR(255) NULL,
  `Note` TEXT NULL,
  `IdProductSerial` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_title` (
  `IdProduct` INT NOT NULL,
  `IdLanguage` INT NOT NULL,
  `Title` VARCHAR(255) NULL,
  PRIMARY KEY (`IdProduct`, `IdLanguage`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `product_unit` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(50) NULL,
  `Grade` TINYINT UNSIGNED NOT NULL,
  `Package` VARCHAR(255) NULL,
  `Note` TEXT NULL,
  `ProductId` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `DateCreated` DATE NOT NULL,
  `DateSent` DATETIME NULL,
  `Note` TEXT NULL,
  `IdBank` SMALLINT NULL,
  `Variab` VARCHAR(20) NULL,
  `Account` VARCHAR(20) NULL,
  `Bank` CHAR(4) NULL,
  `Identifier` VARCHAR(50) NULL,
  `IdStatus` SMALLINT NOT NULL,
  `IdPayment` SMALLINT NOT NULL,
  `DeliveryTypeId` SMALLINT NOT NULL,
  `IdCustomer` INT NULL,
  `IntegrationPacketaDeliveryPoint` INT NULL,
  `DateChanged` DATETIME NULL,
  `CurrencyCode` VARCHAR(3) NULL,
  `InvCompany` VARCHAR(100) NULL,
  `InvName` VARCHAR(50) NULL,
  `InvSurname` VARCHAR(50) NULL,
  `InvStreet` VARCHAR(50) NULL,
  `InvCity` VARCHAR(50) NULL,
  `InvZip` VARCHAR(5) NULL,
  `Ico` VARCHAR(11) NULL,
  `Dic` VARCHAR(20) NULL,
  `PostCountryCode` VARCHAR(2) NULL,
  `PostCompany` VARCHAR(100) NULL,
  `PostName` VARCHAR(50) NULL,
  `PostSurname` VARCHAR(50) NULL,
  `PostStreet` VARCHAR(50) NULL,
  `PostCity` VARCHAR(50) NULL,
  `PostZip` VARCHAR(5) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  `InvCountryCode` VARCHAR(2) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_action` (
  `Id` INT NOT NULL,
  `Automatic` TINYINT(1) NOT NULL,
  `CreateInvoicePrefixId` VARCHAR(8) NULL,
  `PrintInvoiceTemplateId` INT NULL,
  `CreateInvoiceCashPayment` TINYINT(1) NOT NULL,
  `PrintInvoiceCashPaymentTemplateId` INT NULL,
  `MailInvoiceCashPaymentTemplateId` INT NULL,
  `SendMailTemplateId` INT NULL,
  `SendMailAddress` LONGTEXT NULL,
  `ChangeStatusId` SMALLINT NULL,
  `Setflag` LONGTEXT NULL,
  `CreateParcel` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_action_rule` (
  `ActionId` INT NOT NULL AUTO_INCREMENT,
  `HasInvoiceWithPrefixId` VARCHAR(8) NULL,
  PRIMARY KEY (`ActionId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_flag` (
  `SellId` INT NOT NULL,
  `Value` VARCHAR(128) NOT NULL,
  PRIMARY KEY (`SellId`, `Value`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_history` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdOrder` INT NOT NULL,
  `Date` DATETIME NOT NULL,
  `Message` VARCHAR(255) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_item_flag` (
  `SellItemId` INT NOT NULL,
  `Value` VARCHAR(128) NOT NULL,
  PRIMARY KEY (`SellItemId`, `Value`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_item_unit` (
  `SellItemId` INT NOT NULL,
  `ProductUnitId` INT NOT NULL,
  PRIMARY KEY (`SellItemId`, `ProductUnitId`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_item_vat` (
  `Id` INT NOT NULL,
  `Rate` TINYINT UNSIGNED NOT NULL,
  `Base` DECIMAL(18,2) NOT NULL,
  `Vat` DECIMAL(18,2) NOT NULL,
  `IsIncluded` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_status` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(20) NULL,
  `Sequence` TINYINT UNSIGNED NOT NULL,
  `Final` TINYINT(1) NOT NULL,
  `Color` INT NOT NULL,
  `PaymentAllow` TINYINT(1) NOT NULL,
  `ImportAllow` TINYINT(1) NOT NULL,
  `Sent` TINYINT(1) NOT NULL,
  `ReadyToSend` TINYINT(1) NOT NULL,
  `IdOrderStateAfterPay` SMALLINT NULL,
  `OutOfStock` TINYINT(1) NOT NULL,
  `Confirmed` TINYINT(1) NOT NULL,
  `ParameterRequired` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_workflow` (
  `IdSourceStatus` SMALLINT NOT NULL,
  `IdDestinationStatus` SMALLINT NOT NULL,
  PRIMARY KEY (`IdSourceStatus`, `IdDestinationStatus`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `servis_customer` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdStatus` TINYINT UNSIGNED NOT NULL,
  `IdProductIn` INT NULL,
  `IdProductOut` INT NULL,
  `Solution` VARCHAR(255) NULL,
  `Identifier` VARCHAR(50) NULL,
  `Note` TEXT NULL,
  `ProductInTitle` VARCHAR(255) NULL,
  `ProductInQuantity` INT NOT NULL,
  `ProductInPrice` DECIMAL(18,2) NOT NULL,
  `ProductInDate` DATE NOT NULL,
  `ProductInDateBuy` DATE NOT NULL,
  `ProductInDefect` TEXT NULL,
  `ProductInRequest` VARCHAR(255) NULL,
  `ProductOutTitle` VARCHAR(255) NULL,
  `ProductOutQuantity` INT NOT NULL,
  `ProductOutPrice` DECIMAL(18,2) NOT NULL,
  `ProductOutDate` DATE NOT NULL,
  `IdBulk` INT NULL,
  `IdCustomer` INT NULL,
  `InvCompany` VARCHAR(100) NULL,
  `InvName` VARCHAR(50) NULL,
  `InvSurname` VARCHAR(50) NULL,
  `InvStreet` VARCHAR(50) NULL,
  `InvCity` VARCHAR(50) NULL,
  `InvZip` VARCHAR(5) NULL,
  `InvCountryCode` VARCHAR(2) NULL,
  `PostCompany` VARCHAR(100) NULL,
  `PostName` VARCHAR(50) NULL,
  `PostSurname` VARCHAR(50) NULL,
  `PostStreet` VARCHAR(50) NULL,
  `PostCity` VARCHAR(50) NULL,
  `PostZip` VARCHAR(5) NULL,
  `PostCountryCode` VARCHAR(2) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `servis_customer_bulk` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `InvCompany` VARCHAR(100) NULL,
  `InvName` VARCHAR(50) NULL,
  `InvSurname` VARCHAR(50) NULL,
  `InvStreet` VARCHAR(50) NULL,
  `InvCity` VARCHAR(50) NULL,
  `InvZip` VARCHAR(5) NULL,
  `IdCustomer` INT NULL,
  `InvCountryCode` VARCHAR(2) NULL,
  `PostCompany` VARCHAR(100) NULL,
  `PostName` VARCHAR(50) NULL,
  `PostSurname` VARCHAR(50) NULL,
  `PostStreet` VARCHAR(50) NULL,
  `PostCity` VARCHAR(50) NULL,
  `PostZip` VARCHAR(5) NULL,
  `PostCountryCode` VARCHAR(2) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  `Date` DATE NOT NULL,
  `Identifier` VARCHAR(50) NULL,
  `Note` TEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `servis_customer_status` (
  `Id` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(20) NULL,
  `Final` TINYINT(1) NOT NULL,
  `Sequence` TINYINT UNSIGNED NOT NULL,
  `Color` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `servis_dealer` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdStatus` TINYINT UNSIGNED NOT NULL,
  `IdProductIn` INT NULL,
  `IdProductOut` INT NULL,
  `Solution` VARCHAR(255) NULL,
  `Identifier` VARCHAR(50) NULL,
  `Note` TEXT NULL,
  `ProductOutTitle` VARCHAR(255) NULL,
  `ProductOutQuantity` INT NOT NULL,
  `ProductOutPrice` DECIMAL(18,2) NOT NULL,
  `ProductOutDate` DATE NOT NULL,
  `ProductOutDefect` TEXT NULL,
  `ProductOutRequest` VARCHAR(255) NULL,
  `ProductInTitle` VARCHAR(255) NULL,
  `ProductInQuantity` INT NOT NULL,
  `ProductInPrice` DECIMAL(18,2) NOT NULL,
  `ProductInDate` DATE NOT NULL,
  `IdBulk` INT NULL,
  `IdCustomer` INT NULL,
  `InvCompany` VARCHAR(100) NULL,
  `InvName` VARCHAR(50) NULL,
  `InvSurname` VARCHAR(50) NULL,
  `InvStreet` VARCHAR(50) NULL,
  `InvCity` VARCHAR(50) NULL,
  `InvZip` VARCHAR(5) NULL,
  `InvCountryCode` VARCHAR(2) NULL,
  `PostCompany` VARCHAR(100) NULL,
  `PostName` VARCHAR(50) NULL,
  `PostSurname` VARCHAR(50) NULL,
  `PostStreet` VARCHAR(50) NULL,
  `PostCity` VARCHAR(50) NULL,
  `PostZip` VARCHAR(5) NULL,
  `PostCountryCode` VARCHAR(2) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `servis_dealer_bulk` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdCustomer` INT NULL,
  `InvCountryCode` VARCHAR(2) NULL,
  `PostCountryCode` VARCHAR(2) NULL,
  `InvCompany` VARCHAR(100) NULL,
  `InvName` VARCHAR(50) NULL,
  `InvSurname` VARCHAR(50) NULL,
  `InvStreet` VARCHAR(50) NULL,
  `InvCity` VARCHAR(50) NULL,
  `InvZip` VARCHAR(5) NULL,
  `PostCompany` VARCHAR(100) NULL,
  `PostName` VARCHAR(50) NULL,
  `PostSurname` VARCHAR(50) NULL,
  `PostStreet` VARCHAR(50) NULL,
  `PostCity` VARCHAR(50) NULL,
  `PostZip` VARCHAR(5) NULL,
  `Phone` VARCHAR(20) NULL,
  `Email` VARCHAR(100) NULL,
  `Date` DATE NOT NULL,
  `Identifier` VARCHAR(50) NULL,
  `Note` TEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `servis_dealer_status` (
  `Id` TINYINT UNSIGNED NOT NULL AUTO_INCREMENT,
  `Value` VARCHAR(20) NULL,
  `Final` TINYINT(1) NOT NULL,
  `Sequence` TINYINT UNSIGNED NOT NULL,
  `Color` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `setting` (
  `Id` INT NOT NULL,
  `BuyEnabled` TINYINT(1) NOT NULL,
  `BuyDefaultStatusId` TINYINT UNSIGNED NOT NULL,
  `CustomerEnabled` TINYINT(1) NOT NULL,
  `OwnerCountryCode` VARCHAR(2) NULL,
  `ProductDefaultQuantityOptimal` INT NOT NULL,
  `ParcelEnabled` TINYINT(1) NOT NULL,
  `ParcelDefaultWeightUnit` INT NOT NULL,
  `PaymentEnabled` TINYINT(1) NOT NULL,
  `ProductEnabled` TINYINT(1) NOT NULL,
  `SellEnabled` TINYINT(1) NOT NULL,
  `SellDefaultPaymentTypeId` SMALLINT NOT NULL,
  `ServisEnabled` TINYINT(1) NOT NULL,
  `SynchronizationPriceCoefficient` DECIMAL(18,2) NOT NULL,
  `SynchronizationPriceMaxDifference` INT NULL,
  `SynchronizationPriceRounding` INT NULL,
  `IntegrationAukroDefaultLength` TINYINT UNSIGNED NOT NULL,
  `IntegrationAukroDefaultTemplateId` SMALLINT NULL,
  `IntegrationAukroTitleTemplate` VARCHAR(128) NULL,
  `IntegrationAukroFirstBankAccountNumber` VARCHAR(64) NULL,
  `IntegrationAukroSecondBankAccountNumber` VARCHAR(64) NULL,
  `IntegrationAukroImageCollectionEnabled` TINYINT(1) NOT NULL,
  `IntegrationAukroConfiguration` LONGTEXT NULL,
  `IntegrationCzechPostConfiguration` LONGTEXT NULL,
  `IntegrationSmsGatewayApiKey` LONGTEXT NULL,
  `IntegrationSmsGatewayDevice` INT NULL,
  `IntegrationSmsGatewayPhoneNumber` LONGTEXT NULL,
  `ProductFeedConfiguration` LONGTEXT NULL,
  `ProductDescriptionTemplate` LONGTEXT NULL,
  `IsUTF8Enabled` TINYINT(1) NOT NULL,
  `MailServer` VARCHAR(100) NULL,
  `MailPort` INT NOT NULL,
  `MailSSL` TINYINT(1) NOT NULL,
  `MailLogin` VARCHAR(100) NULL,
  `MailPassword` VARCHAR(100) NULL,
  `MailBcc` VARCHAR(100) NULL,
  `MailSenderAddress` VARCHAR(100) NULL,
  `MailSenderName` VARCHAR(100) NULL,
  `MailAuthentication` TINYINT(1) NOT NULL,
  `MailSenderNotify` TINYINT(1) NOT NULL,
  `ViewFulltextSearch` TINYINT(1) NOT NULL,
  `ViewPageSize` INT NOT NULL,
  `OwnerCompany` VARCHAR(100) NULL,
  `OwnerName` VARCHAR(50) NULL,
  `OwnerSurname` VARCHAR(50) NULL,
  `OwnerStreet` VARCHAR(50) NULL,
  `OwnerCity` VARCHAR(50) NULL,
  `OwnerZip` VARCHAR(5) NULL,
  `OwnerPhone` VARCHAR(20) NULL,
  `OwnerEmail` VARCHAR(100) NULL,
  `OwnerWww` VARCHAR(100) NULL,
  `OwnerIco` VARCHAR(20) NULL,
  `OwnerDic` VARCHAR(20) NULL,
  `OwnerLogo` MEDIUMBLOB NULL,
  `OwnerSignature` MEDIUMBLOB NULL,
  `OwnerIsVatPayer` TINYINT(1) NOT NULL,
  `AssemblyEnabled` TINYINT(1) NOT NULL,
  `AssemblyQuantityDecimalEnabled` TINYINT(1) NOT NULL,
  `ParcelComposeEnabled` TINYINT(1) NOT NULL,
  `ParcelPriceRound` TINYINT(1) NOT NULL,
  `ParcelPriceSource` INT NOT NULL,
  `ParcelPriceValue` DECIMAL(18,2) NOT NULL,
  `ParcelVariabSource` INT NOT NULL,
  `OrderCompleteMailTemplate` INT NULL,
  `OrderCompletePrepay` SMALLINT NULL,
  `OrderCompletePostpay` SMALLINT NULL,
  `OrderCompleteParcel` TINYINT(1) NOT NULL,
  `OrderDefaultBankAccountId` SMALLINT NULL,
  `SellBuyIntegrationEnabled` TINYINT(1) NOT NULL,
  `SellDefaultDeliveryTypeId` SMALLINT NOT NULL,
  `SellDefaultStatusId` SMALLINT NOT NULL,
  `SellInvoiceCreationOrder` INT NOT NULL,
  `SellItemPriceSource` INT NOT NULL,
  `SellItemVatIncluded` TINYINT(1) NOT NULL,
  `SellItemVatRate` TINYINT UNSIGNED NOT NULL,
  `SellPostageVatIncluded` TINYINT(1) NOT NULL,
  `SellPostageVatRate` TINYINT UNSIGNED NOT NULL,
  `ServisCustomerCompleteStatus` TINYINT UNSIGNED NULL,
  `ServisCustomerCompleteMailTemplate` INT NULL,
  `ServisCustomerCompleteRemovePrints` TINYINT(1) NOT NULL,
  `ServisCustomerBulkCompleteMailTemplate` INT NULL,
  `InvoiceProformaPercent` SMALLINT NOT NULL,
  `FirstStart` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sms` (
  `Id` BIGINT NOT NULL,
  `SellId` INT NULL,
  `Recipient` LONGTEXT NULL,
  `Message` LONGTEXT NULL,
  `Date` DATETIME NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sms_template` (
  `Id` SMALLINT NOT NULL AUTO_INCREMENT,
  `Title` LONGTEXT NULL,
  `Content` LONGTEXT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `template` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `Scope` VARCHAR(50) NOT NULL,
  `Title` VARCHAR(100) NULL,
  `OutputTitle` VARCHAR(255) NULL,
  `Content` TEXT NULL,
  `Type` LONGTEXT NULL,
  `CultureInfo` LONGTEXT NULL,
  `HasDateRange` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `template_csv` (
  `Id` INT NOT NULL,
  `Header` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `template_email` (
  `Id` INT NOT NULL,
  `Subject` VARCHAR(255) NULL,
  `HTML` TINYINT(1) NOT NULL,
  `Sequence` INT NOT NULL,
  `AttachmentTemplate` INT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `template_xslt` (
  `Id` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `payment` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdInvoice` INT NULL,
  `IdInvoicePrefix` VARCHAR(8) NULL,
  `IdOrder` INT NULL,
  `Amount` DECIMAL(18,2) NOT NULL,
  `Date` DATETIME NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `sell_item` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdProduct` INT NULL,
  `IdAssembly` INT NULL,
  `IdSell` INT NULL,
  `Type` INT NOT NULL,
  `Title` VARCHAR(255) NULL,
  `Price` DECIMAL(18,2) NOT NULL,
  `Quantity` SMALLINT NOT NULL,
  `Date` DATE NOT NULL,
  `Sequence` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `vat` (
  `Value` TINYINT UNSIGNED NOT NULL,
  PRIMARY KEY (`Value`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `version` (
  `Major` INT NOT NULL,
  `Minor` INT NOT NULL,
  PRIMARY KEY (`Major`, `Minor`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `view` (
  `Id` VARCHAR(50) NOT NULL,
  `IdSortColumn` INT NULL,
  `FirstRow` INT NOT NULL,
  `FirstColumn` INT NOT NULL,
  `CurrentRow` INT NOT NULL,
  `Offset` INT NOT NULL,
  `SortOrder` TINYINT(1) NOT NULL,
  `Filter` VARCHAR(255) NULL,
  `Name` VARCHAR(50) NULL,
  `AllowPrint` TINYINT(1) NOT NULL,
  `AllowEmail` TINYINT(1) NOT NULL,
  `AllowCsvExport` TINYINT(1) NOT NULL,
  `AllowXmlExport` TINYINT(1) NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `view_column` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdView` VARCHAR(50) NOT NULL,
  `Header` VARCHAR(50) NULL,
  `Title` VARCHAR(50) NULL,
  `Type` INT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `view_column_user` (
  `Id` INT NOT NULL,
  `Index` TINYINT UNSIGNED NOT NULL,
  `Width` SMALLINT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
CREATE TABLE `view_filter` (
  `Id` INT NOT NULL AUTO_INCREMENT,
  `IdView` VARCHAR(50) NULL,
  `Title` VARCHAR(50) NULL,
  `Content` MEDIUMTEXT NULL,
  `Sequence` SMALLINT NOT NULL,
  PRIMARY KEY (`Id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_czech_ci;
ALTER TABLE `assembly_product` ADD CONSTRAINT `fk_1_assembly_product` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_customer` ADD CONSTRAINT `fk_3_integration_aukro_customer` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `integration_shop_customer` ADD CONSTRAINT `fk_4_integration_shop_customer` FOREIGN KEY (`CustomerId`) REFERENCES `customer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `parcel` ADD CONSTRAINT `fk_7_parcel` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `integration_czechpost_parcel` ADD CONSTRAINT `fk_8_integration_czechpost_parcel` FOREIGN KEY (`Id`) REFERENCES `parcel` (`Id`) ON DELETE CASCADE;
ALTER TABLE `parcel_type` ADD CONSTRAINT `fk_9_parcel_type` FOREIGN KEY (`IdCarrier`) REFERENCES `parcel_carrier` (`Id`) ON DELETE CASCADE;
ALTER TABLE `parcel` ADD CONSTRAINT `fk_10_parcel` FOREIGN KEY (`IdParcelCarrier`) REFERENCES `parcel_carrier` (`Id`);
ALTER TABLE `parcel` ADD CONSTRAINT `fk_11_parcel` FOREIGN KEY (`IdParcelType`) REFERENCES `parcel_type` (`Id`);
ALTER TABLE `sell` ADD CONSTRAINT `fk_12_sell` FOREIGN KEY (`CurrencyCode`) REFERENCES `currency` (`Code`);
ALTER TABLE `integration_aukro_shipment_delivery_type` ADD CONSTRAINT `fk_13_integration_aukro_shipment_delivery_type` FOREIGN KEY (`DeliveryTypeId`) REFERENCES `delivery_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_shipment_setting` ADD CONSTRAINT `fk_15_integration_aukro_shipment_setting` FOREIGN KEY (`PaymentTypeId`) REFERENCES `payment_type` (`Id`);
ALTER TABLE `sell_status` ADD CONSTRAINT `fk_16_sell_status` FOREIGN KEY (`IdOrderStateAfterPay`) REFERENCES `sell_status` (`Id`);
ALTER TABLE `sell_workflow` ADD CONSTRAINT `fk_17_sell_workflow` FOREIGN KEY (`IdDestinationStatus`) REFERENCES `sell_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_workflow` ADD CONSTRAINT `fk_18_sell_workflow` FOREIGN KEY (`IdSourceStatus`) REFERENCES `sell_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_shipment_setting` ADD CONSTRAINT `fk_19_integration_aukro_shipment_setting` FOREIGN KEY (`SellStatusId`) REFERENCES `sell_status` (`Id`);
ALTER TABLE `delivery_type` ADD CONSTRAINT `fk_21_delivery_type` FOREIGN KEY (`ParcelCarrierId`) REFERENCES `parcel_carrier` (`Id`);
ALTER TABLE `delivery_type` ADD CONSTRAINT `fk_22_delivery_type` FOREIGN KEY (`ParcelTypeId`) REFERENCES `parcel_type` (`Id`);
ALTER TABLE `delivery_type_weight` ADD CONSTRAINT `fk_23_delivery_type_weight` FOREIGN KEY (`DeliveryTypeId`) REFERENCES `delivery_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell` ADD CONSTRAINT `fk_24_sell` FOREIGN KEY (`DeliveryTypeId`) REFERENCES `delivery_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_flag` ADD CONSTRAINT `fk_25_sell_flag` FOREIGN KEY (`SellId`) REFERENCES `sell` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell` ADD CONSTRAINT `fk_26_sell` FOREIGN KEY (`IdBank`) REFERENCES `bank_account` (`Id`);
ALTER TABLE `sell_history` ADD CONSTRAINT `fk_27_sell_history` FOREIGN KEY (`IdOrder`) REFERENCES `sell` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_xml_customer` ADD CONSTRAINT `fk_28_integration_xml_customer` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `integration_xml_customer` ADD CONSTRAINT `fk_29_integration_xml_customer` FOREIGN KEY (`IdAccount`) REFERENCES `integration_xml` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_xml_order` ADD CONSTRAINT `fk_30_integration_xml_order` FOREIGN KEY (`IdAccount`) REFERENCES `integration_xml` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_xml_order` ADD CONSTRAINT `fk_31_integration_xml_order` FOREIGN KEY (`IdOrder`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `integration_shop_order` ADD CONSTRAINT `fk_32_integration_shop_order` FOREIGN KEY (`SellId`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `invoice` ADD CONSTRAINT `fk_35_invoice` FOREIGN KEY (`CurrencyCode`) REFERENCES `currency` (`Code`);
ALTER TABLE `invoice` ADD CONSTRAINT `fk_36_invoice` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `invoice_item_vat` ADD CONSTRAINT `fk_37_invoice_item_vat` FOREIGN KEY (`Id`) REFERENCES `invoice_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_item_flag` ADD CONSTRAINT `fk_38_sell_item_flag` FOREIGN KEY (`SellItemId`) REFERENCES `sell_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_deal` ADD CONSTRAINT `fk_39_integration_aukro_deal` FOREIGN KEY (`IntegrationAukroCustomerId`) REFERENCES `integration_aukro_customer` (`Id`);
ALTER TABLE `integration_aukro_deal` ADD CONSTRAINT `fk_40_integration_aukro_deal` FOREIGN KEY (`IntegrationAukroItemId`) REFERENCES `integration_aukro_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `image_miniature` ADD CONSTRAINT `fk_41_image_miniature` FOREIGN KEY (`ImageId`) REFERENCES `image` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_shop_product` ADD CONSTRAINT `fk_42_integration_shop_product` FOREIGN KEY (`AssemblyId`) REFERENCES `assembly` (`Id`);
ALTER TABLE `integration_shop_product_configuration` ADD CONSTRAINT `fk_43_integration_shop_product_configuration` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`);
ALTER TABLE `integration_shop_product_configuration` ADD CONSTRAINT `fk_44_integration_shop_product_configuration` FOREIGN KEY (`ShopId`, `IntegrationShopProductId`) REFERENCES `integration_shop_product` (`ShopId`, `Id`) ON DELETE CASCADE;
ALTER TABLE `integration_shop_image` ADD CONSTRAINT `fk_45_integration_shop_image` FOREIGN KEY (`ShopId`, `ShopProductId`) REFERENCES `integration_shop_product` (`ShopId`, `Id`) ON DELETE CASCADE;
ALTER TABLE `integration_shop_image` ADD CONSTRAINT `fk_46_integration_shop_image` FOREIGN KEY (`ImageId`) REFERENCES `image` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item_image` ADD CONSTRAINT `fk_47_integration_aukro_item_image` FOREIGN KEY (`ImageId`) REFERENCES `image` (`Id`);
ALTER TABLE `integration_aukro_item_image` ADD CONSTRAINT `fk_48_integration_aukro_item_image` FOREIGN KEY (`IntegrationAukroItemId`) REFERENCES `integration_aukro_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item` ADD CONSTRAINT `fk_49_integration_aukro_item` FOREIGN KEY (`IdAccount`) REFERENCES `integration_aukro_account` (`Id`);
ALTER TABLE `category` ADD CONSTRAINT `fk_56_category` FOREIGN KEY (`IdParent`) REFERENCES `category` (`Id`);
ALTER TABLE `integration_shop_category` ADD CONSTRAINT `fk_58_integration_shop_category` FOREIGN KEY (`CategoryId`) REFERENCES `category` (`Id`);
ALTER TABLE `integration_aukro_category_setting` ADD CONSTRAINT `fk_59_integration_aukro_category_setting` FOREIGN KEY (`CategoryId`) REFERENCES `category` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item_description` ADD CONSTRAINT `fk_62_integration_aukro_item_description` FOREIGN KEY (`IdItem`) REFERENCES `integration_aukro_item` (`Id`);
ALTER TABLE `integration_aukro_offer` ADD CONSTRAINT `fk_63_integration_aukro_offer` FOREIGN KEY (`AccountId`) REFERENCES `integration_aukro_account` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_offer_image` ADD CONSTRAINT `fk_65_integration_aukro_offer_image` FOREIGN KEY (`ImageId`) REFERENCES `image` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_offer_image` ADD CONSTRAINT `fk_66_integration_aukro_offer_image` FOREIGN KEY (`IntegrationAukroOfferId`) REFERENCES `integration_aukro_offer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item` ADD CONSTRAINT `fk_67_integration_aukro_item` FOREIGN KEY (`OfferId`) REFERENCES `integration_aukro_offer` (`Id`);
ALTER TABLE `integration_aukro_offer_parameter_option` ADD CONSTRAINT `fk_70_integration_aukro_offer_parameter_option` FOREIGN KEY (`OfferId`, `CategoryParameterId`) REFERENCES `integration_aukro_offer_parameter` (`OfferId`, `CategoryParameterId`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_offer_parameter` ADD CONSTRAINT `fk_71_integration_aukro_offer_parameter` FOREIGN KEY (`OfferId`) REFERENCES `integration_aukro_offer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_offer_shipment` ADD CONSTRAINT `fk_73_integration_aukro_offer_shipment` FOREIGN KEY (`IdOffer`) REFERENCES `integration_aukro_offer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_shipment_template_shipment` ADD CONSTRAINT `fk_75_integration_aukro_shipment_template_ship` FOREIGN KEY (`IdTemplate`) REFERENCES `integration_aukro_shipment_template` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_offer` ADD CONSTRAINT `fk_76_integration_aukro_offer` FOREIGN KEY (`IdShipmentTemplate`) REFERENCES `integration_aukro_shipment_template` (`Id`);
ALTER TABLE `integration_aukro_offer` ADD CONSTRAINT `fk_77_integration_aukro_offer` FOREIGN KEY (`TemplateId`) REFERENCES `integration_aukro_template` (`Id`);
ALTER TABLE `integration_aukro_item_parameter_option` ADD CONSTRAINT `fk_80_integration_aukro_item_parameter_option` FOREIGN KEY (`ItemId`, `CategoryParameterId`) REFERENCES `integration_aukro_item_parameter` (`ItemId`, `CategoryParameterId`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item_parameter` ADD CONSTRAINT `fk_81_integration_aukro_item_parameter` FOREIGN KEY (`ItemId`) REFERENCES `integration_aukro_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item_shipment` ADD CONSTRAINT `fk_82_integration_aukro_item_shipment` FOREIGN KEY (`ItemId`) REFERENCES `integration_aukro_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_deal` ADD CONSTRAINT `fk_83_integration_aukro_deal` FOREIGN KEY (`IntegrationAukroOrderId`) REFERENCES `integration_aukro_order` (`Id`);
ALTER TABLE `integration_aukro_deal` ADD CONSTRAINT `fk_84_integration_aukro_deal` FOREIGN KEY (`SellItemId`) REFERENCES `sell_item` (`Id`);
ALTER TABLE `sell_item_vat` ADD CONSTRAINT `fk_85_sell_item_vat` FOREIGN KEY (`Id`) REFERENCES `sell_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `buy_item_unit` ADD CONSTRAINT `fk_86_buy_item_unit` FOREIGN KEY (`ProductUnitId`) REFERENCES `product_unit` (`Id`);
ALTER TABLE `product_parcel` ADD CONSTRAINT `fk_87_product_parcel` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_serial_compose` ADD CONSTRAINT `fk_88_product_serial_compose` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_serial_usage` ADD CONSTRAINT `fk_89_product_serial_usage` FOREIGN KEY (`IdServisDealerItemIn`) REFERENCES `servis_dealer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_serial_usage` ADD CONSTRAINT `fk_90_product_serial_usage` FOREIGN KEY (`IdServisDealerItemOut`) REFERENCES `servis_dealer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `servis_dealer` ADD CONSTRAINT `fk_91_servis_dealer` FOREIGN KEY (`IdStatus`) REFERENCES `servis_dealer_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `servis_dealer` ADD CONSTRAINT `fk_92_servis_dealer` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `servis_dealer_bulk` ADD CONSTRAINT `fk_93_servis_dealer_bulk` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `servis_dealer` ADD CONSTRAINT `fk_94_servis_dealer` FOREIGN KEY (`IdBulk`) REFERENCES `servis_dealer_bulk` (`Id`) ON DELETE CASCADE;
ALTER TABLE `parcel` ADD CONSTRAINT `fk_96_parcel` FOREIGN KEY (`IdServisDealerBulk`) REFERENCES `servis_dealer_bulk` (`Id`);
ALTER TABLE `parcel` ADD CONSTRAINT `fk_99_parcel` FOREIGN KEY (`IdServisDealer`) REFERENCES `servis_dealer` (`Id`);
ALTER TABLE `product_serial_usage` ADD CONSTRAINT `fk_101_product_serial_usage` FOREIGN KEY (`IdServisCustomerItemIn`) REFERENCES `servis_customer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_serial_usage` ADD CONSTRAINT `fk_102_product_serial_usage` FOREIGN KEY (`IdServisCustomerItemOut`) REFERENCES `servis_customer` (`Id`) ON DELETE CASCADE;
ALTER TABLE `servis_customer` ADD CONSTRAINT `fk_103_servis_customer` FOREIGN KEY (`IdStatus`) REFERENCES `servis_customer_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `servis_customer` ADD CONSTRAINT `fk_104_servis_customer` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `servis_customer_bulk` ADD CONSTRAINT `fk_105_servis_customer_bulk` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `servis_customer` ADD CONSTRAINT `fk_106_servis_customer` FOREIGN KEY (`IdBulk`) REFERENCES `servis_customer_bulk` (`Id`) ON DELETE CASCADE;
ALTER TABLE `parcel` ADD CONSTRAINT `fk_108_parcel` FOREIGN KEY (`IdServisCustomerBulk`) REFERENCES `servis_customer_bulk` (`Id`);
ALTER TABLE `parcel` ADD CONSTRAINT `fk_111_parcel` FOREIGN KEY (`IdServisCustomer`) REFERENCES `servis_customer` (`Id`);
ALTER TABLE `servis_customer` ADD CONSTRAINT `fk_113_servis_customer` FOREIGN KEY (`IdProductIn`) REFERENCES `product` (`Id`);
ALTER TABLE `servis_customer` ADD CONSTRAINT `fk_114_servis_customer` FOREIGN KEY (`IdProductOut`) REFERENCES `product` (`Id`);
ALTER TABLE `servis_dealer` ADD CONSTRAINT `fk_115_servis_dealer` FOREIGN KEY (`IdProductIn`) REFERENCES `product` (`Id`);
ALTER TABLE `servis_dealer` ADD CONSTRAINT `fk_116_servis_dealer` FOREIGN KEY (`IdProductOut`) REFERENCES `product` (`Id`);
ALTER TABLE `product_serial_compose` ADD CONSTRAINT `fk_117_product_serial_compose` FOREIGN KEY (`IdUnit`) REFERENCES `product_unit` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_serial_usage` ADD CONSTRAINT `fk_118_product_serial_usage` FOREIGN KEY (`IdProductSerial`) REFERENCES `product_unit` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_item_unit` ADD CONSTRAINT `fk_119_sell_item_unit` FOREIGN KEY (`ProductUnitId`) REFERENCES `product_unit` (`Id`);
ALTER TABLE `sell_item_unit` ADD CONSTRAINT `fk_120_sell_item_unit` FOREIGN KEY (`SellItemId`) REFERENCES `sell_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `invoice_item` ADD CONSTRAINT `fk_121_invoice_item` FOREIGN KEY (`IdSellItem`) REFERENCES `sell_item` (`Id`) ON DELETE SET NULL;
ALTER TABLE `invoice_item` ADD CONSTRAINT `fk_122_invoice_item` FOREIGN KEY (`IdInvoice`, `IdInvoicePrefix`) REFERENCES `invoice` (`Id`, `IdPrefix`) ON DELETE CASCADE;
ALTER TABLE `invoice` ADD CONSTRAINT `fk_123_invoice` FOREIGN KEY (`TaxedPaymentId`) REFERENCES `payment` (`Id`);
ALTER TABLE `payment` ADD CONSTRAINT `fk_124_v_entity_payment` FOREIGN KEY (`IdInvoice`, `IdInvoicePrefix`) REFERENCES `invoice` (`Id`, `IdPrefix`);
ALTER TABLE `invoice` ADD CONSTRAINT `fk_125_invoice` FOREIGN KEY (`IdPrefix`) REFERENCES `invoice_prefix` (`Id`) ON DELETE CASCADE;
ALTER TABLE `invoice` ADD CONSTRAINT `fk_126_invoice` FOREIGN KEY (`SourceId`, `SourceIdPrefix`) REFERENCES `invoice` (`Id`, `IdPrefix`);
ALTER TABLE `invoice` ADD CONSTRAINT `fk_127_invoice` FOREIGN KEY (`IdOrder`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `sell_item` ADD CONSTRAINT `fk_128_v_entity_sell_item` FOREIGN KEY (`IdSell`) REFERENCES `sell` (`Id`) ON DELETE CASCADE;
ALTER TABLE `mail_attachment` ADD CONSTRAINT `fk_129_mail_attachment` FOREIGN KEY (`MailId`) REFERENCES `mail` (`Id`) ON DELETE CASCADE;
ALTER TABLE `mail` ADD CONSTRAINT `fk_130_mail` FOREIGN KEY (`SellId`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `parcel` ADD CONSTRAINT `fk_131_parcel` FOREIGN KEY (`IdOrder`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `payment` ADD CONSTRAINT `fk_132_v_entity_payment` FOREIGN KEY (`IdOrder`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `sell` ADD CONSTRAINT `fk_133_sell` FOREIGN KEY (`IdPayment`) REFERENCES `payment_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sms` ADD CONSTRAINT `fk_135_sms` FOREIGN KEY (`SellId`) REFERENCES `sell` (`Id`) ON DELETE SET NULL;
ALTER TABLE `sell` ADD CONSTRAINT `fk_136_sell` FOREIGN KEY (`IdStatus`) REFERENCES `sell_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `parcel_unit` ADD CONSTRAINT `fk_137_parcel_unit` FOREIGN KEY (`IdProductParcel`) REFERENCES `product_parcel` (`Id`);
ALTER TABLE `parcel_unit` ADD CONSTRAINT `fk_138_parcel_unit` FOREIGN KEY (`IdParcel`) REFERENCES `parcel` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell` ADD CONSTRAINT `fk_140_sell` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `buy` ADD CONSTRAINT `fk_141_buy` FOREIGN KEY (`IdSeller`) REFERENCES `customer` (`Id`);
ALTER TABLE `buy_item` ADD CONSTRAINT `fk_142_buy_item` FOREIGN KEY (`IdBuy`) REFERENCES `buy` (`Id`) ON DELETE CASCADE;
ALTER TABLE `buy` ADD CONSTRAINT `fk_143_buy` FOREIGN KEY (`IdStatus`) REFERENCES `buy_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `buy_item_unit` ADD CONSTRAINT `fk_144_buy_item_unit` FOREIGN KEY (`BuyItemId`) REFERENCES `buy_item` (`Id`) ON DELETE CASCADE;
ALTER TABLE `buy_item` ADD CONSTRAINT `fk_145_buy_item` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`);
ALTER TABLE `product_category` ADD CONSTRAINT `fk_146_product_category` FOREIGN KEY (`CategoryId`) REFERENCES `category` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_category` ADD CONSTRAINT `fk_147_product_category` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product` ADD CONSTRAINT `fk_148_product` FOREIGN KEY (`ParentProductId`) REFERENCES `product` (`Id`);
ALTER TABLE `product_delivery_and_payment_type` ADD CONSTRAINT `fk_149_product_delivery_and_payment_type` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_delivery_type` ADD CONSTRAINT `fk_150_product_delivery_type` FOREIGN KEY (`DeliveryTypeId`) REFERENCES `delivery_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_delivery_type` ADD CONSTRAINT `fk_151_product_delivery_type` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_image` ADD CONSTRAINT `fk_152_product_image` FOREIGN KEY (`ImageId`) REFERENCES `image` (`Id`);
ALTER TABLE `product_image` ADD CONSTRAINT `fk_153_product_image` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_aukro_item` ADD CONSTRAINT `fk_154_integration_aukro_item` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`);
ALTER TABLE `integration_aukro_offer` ADD CONSTRAINT `fk_155_integration_aukro_offer` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product` ADD CONSTRAINT `fk_156_product` FOREIGN KEY (`IntegrationAukroOfferShipmentTemplateId`) REFERENCES `integration_aukro_shipment_template` (`Id`);
ALTER TABLE `integration_shop_product` ADD CONSTRAINT `fk_157_integration_shop_product` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_parameter` ADD CONSTRAINT `fk_158_product_parameter` FOREIGN KEY (`CategoryId`) REFERENCES `category` (`Id`);
ALTER TABLE `product_parameter_option` ADD CONSTRAINT `fk_161_product_parameter_option` FOREIGN KEY (`ProductParameter_Id`) REFERENCES `product_parameter` (`Id`);
ALTER TABLE `product_parameter_value` ADD CONSTRAINT `fk_162_product_parameter_value` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`);
ALTER TABLE `product_parameter_value` ADD CONSTRAINT `fk_163_product_parameter_value` FOREIGN KEY (`OptionId`) REFERENCES `product_parameter_option` (`Id`);
ALTER TABLE `product_parameter_value` ADD CONSTRAINT `fk_164_product_parameter_value` FOREIGN KEY (`ParameterId`) REFERENCES `product_parameter` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_parameter` ADD CONSTRAINT `fk_165_product_parameter` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product` ADD CONSTRAINT `fk_166_product` FOREIGN KEY (`ProductAvailabilityId`) REFERENCES `product_availability` (`Id`);
ALTER TABLE `product_price` ADD CONSTRAINT `fk_167_product_price` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_title` ADD CONSTRAINT `fk_168_product_title` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_unit` ADD CONSTRAINT `fk_169_product_unit` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_item` ADD CONSTRAINT `fk_170_v_entity_sell_item` FOREIGN KEY (`IdProduct`) REFERENCES `product` (`Id`);
ALTER TABLE `assembly_product` ADD CONSTRAINT `fk_171_assembly_product` FOREIGN KEY (`IdAssembly`) REFERENCES `assembly` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_item` ADD CONSTRAINT `fk_172_v_entity_sell_item` FOREIGN KEY (`IdAssembly`) REFERENCES `assembly` (`Id`);
ALTER TABLE `integration_aukro_setting` ADD CONSTRAINT `fk_176_integration_aukro_setting` FOREIGN KEY (`IdOrderStatusNewItem`) REFERENCES `sell_status` (`Id`);
ALTER TABLE `integration_shop_category` ADD CONSTRAINT `fk_177_integration_shop_category` FOREIGN KEY (`ShopId`) REFERENCES `integration_shop` (`Id`) ON DELETE CASCADE;
ALTER TABLE `integration_shop_product` ADD CONSTRAINT `fk_178_integration_shop_product` FOREIGN KEY (`ShopId`) REFERENCES `integration_shop` (`Id`) ON DELETE CASCADE;
ALTER TABLE `product_action` ADD CONSTRAINT `fk_179_product_action` FOREIGN KEY (`CreateIntegrationShopProductByShopId`) REFERENCES `integration_shop` (`Id`);
ALTER TABLE `cache_product_action` ADD CONSTRAINT `fk_180_cache_product_action` FOREIGN KEY (`ProductId`) REFERENCES `product` (`Id`) ON DELETE CASCADE;
ALTER TABLE `cache_product_action` ADD CONSTRAINT `fk_181_cache_product_action` FOREIGN KEY (`ActionRuleId`) REFERENCES `product_action` (`Id`) ON DELETE CASCADE;
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_182_sell_action` FOREIGN KEY (`ChangeStatusId`) REFERENCES `sell_status` (`Id`);
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_183_sell_action` FOREIGN KEY (`CreateInvoicePrefixId`) REFERENCES `invoice_prefix` (`Id`);
ALTER TABLE `view_column_user` ADD CONSTRAINT `fk_184_view_column_user` FOREIGN KEY (`Id`) REFERENCES `view_column` (`Id`);
ALTER TABLE `view` ADD CONSTRAINT `fk_185_view` FOREIGN KEY (`IdSortColumn`) REFERENCES `view_column` (`Id`);
ALTER TABLE `template` ADD CONSTRAINT `fk_186_template` FOREIGN KEY (`Scope`) REFERENCES `view` (`Id`);
ALTER TABLE `view_column` ADD CONSTRAINT `fk_187_view_column` FOREIGN KEY (`IdView`) REFERENCES `view` (`Id`) ON DELETE CASCADE;
ALTER TABLE `view_filter` ADD CONSTRAINT `fk_188_view_filter` FOREIGN KEY (`IdView`) REFERENCES `view` (`Id`);
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_189_sell_action` FOREIGN KEY (`MailInvoiceCashPaymentTemplateId`) REFERENCES `template_email` (`Id`);
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_190_sell_action` FOREIGN KEY (`PrintInvoiceCashPaymentTemplateId`) REFERENCES `document_template` (`Id`);
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_191_sell_action` FOREIGN KEY (`PrintInvoiceTemplateId`) REFERENCES `document_template` (`Id`);
ALTER TABLE `sell_action_rule` ADD CONSTRAINT `fk_192_sell_action_rule` FOREIGN KEY (`HasInvoiceWithPrefixId`) REFERENCES `invoice_prefix` (`Id`);
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_193_sell_action` FOREIGN KEY (`Id`) REFERENCES `sell_action_rule` (`ActionId`);
ALTER TABLE `sell_action` ADD CONSTRAINT `fk_194_sell_action` FOREIGN KEY (`SendMailTemplateId`) REFERENCES `template_email` (`Id`);
ALTER TABLE `cache_sell_action` ADD CONSTRAINT `fk_195_cache_sell_action` FOREIGN KEY (`SellId`) REFERENCES `sell` (`Id`) ON DELETE CASCADE;
ALTER TABLE `cache_sell_action` ADD CONSTRAINT `fk_196_cache_sell_action` FOREIGN KEY (`ActionRuleId`) REFERENCES `sell_action` (`Id`) ON DELETE CASCADE;
ALTER TABLE `setting` ADD CONSTRAINT `fk_199_setting` FOREIGN KEY (`BuyDefaultStatusId`) REFERENCES `buy_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `setting` ADD CONSTRAINT `fk_200_setting` FOREIGN KEY (`OrderCompleteMailTemplate`) REFERENCES `template_email` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_201_setting` FOREIGN KEY (`ServisCustomerBulkCompleteMailTemplate`) REFERENCES `template_email` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_202_setting` FOREIGN KEY (`ServisCustomerCompleteMailTemplate`) REFERENCES `template_email` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_203_setting` FOREIGN KEY (`IntegrationAukroDefaultTemplateId`) REFERENCES `integration_aukro_template` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_204_setting` FOREIGN KEY (`OrderDefaultBankAccountId`) REFERENCES `bank_account` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_205_setting` FOREIGN KEY (`OrderCompletePostpay`) REFERENCES `sell_status` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_206_setting` FOREIGN KEY (`OrderCompletePrepay`) REFERENCES `sell_status` (`Id`);
ALTER TABLE `setting` ADD CONSTRAINT `fk_208_setting` FOREIGN KEY (`SellDefaultDeliveryTypeId`) REFERENCES `delivery_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `setting` ADD CONSTRAINT `fk_209_setting` FOREIGN KEY (`SellDefaultPaymentTypeId`) REFERENCES `payment_type` (`Id`) ON DELETE CASCADE;
ALTER TABLE `setting` ADD CONSTRAINT `fk_210_setting` FOREIGN KEY (`SellDefaultStatusId`) REFERENCES `sell_status` (`Id`) ON DELETE CASCADE;
ALTER TABLE `setting` ADD CONSTRAINT `fk_211_setting` FOREIGN KEY (`ServisCustomerCompleteStatus`) REFERENCES `servis_customer_status` (`Id`);
ALTER TABLE `bank_payment` ADD CONSTRAINT `fk_212_bank_payment` FOREIGN KEY (`Id`) REFERENCES `payment` (`Id`);
ALTER TABLE `bank_payment` ADD CONSTRAINT `fk_213_bank_payment` FOREIGN KEY (`IdAccount`) REFERENCES `bank_account` (`Id`);
ALTER TABLE `cash_payment` ADD CONSTRAINT `fk_214_cash_payment` FOREIGN KEY (`Id`) REFERENCES `payment` (`Id`);
ALTER TABLE `cash_payment` ADD CONSTRAINT `fk_216_cash_payment` FOREIGN KEY (`IdCustomer`) REFERENCES `customer` (`Id`);
ALTER TABLE `template_csv` ADD CONSTRAINT `fk_217_template_csv` FOREIGN KEY (`Id`) REFERENCES `template` (`Id`);
ALTER TABLE `template_email` ADD CONSTRAINT `fk_218_template_email` FOREIGN KEY (`Id`) REFERENCES `template` (`Id`);
ALTER TABLE `template_xslt` ADD CONSTRAINT `fk_219_template_xslt` FOREIGN KEY (`Id`) REFERENCES `template` (`Id`);
ALTER TABLE `integration_aukro_payment` ADD CONSTRAINT `fk_220_integration_aukro_payment` FOREIGN KEY (`Id`) REFERENCES `payment` (`Id`);
ALTER TABLE `integration_aukro_payment` ADD CONSTRAINT `fk_221_integration_aukro_payment` FOREIGN KEY (`IdAccount`) REFERENCES `integration_aukro_account` (`Id`);
ALTER TABLE `integration_aukro_payment` ADD CONSTRAINT `fk_222_integration_aukro_payment` FOREIGN KEY (`IdAukroCustomer`) REFERENCES `integration_aukro_customer` (`Id`);
ALTER TABLE `integration_aukro_payment` ADD CONSTRAINT `fk_223_integration_aukro_payment` FOREIGN KEY (`IntegrationAukroOrderId`) REFERENCES `integration_aukro_order` (`Id`) ON DELETE CASCADE;
SET FOREIGN_KEY_CHECKS=1;
